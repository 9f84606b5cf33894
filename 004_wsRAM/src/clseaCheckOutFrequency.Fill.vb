Option Explicit On
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaCheckOutFrequency

#Region " Shared Fill Functions "

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The Fill() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)
    ' Filters are exact matches only; use FillLike for pattern matches on String values.
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      For Each spParam As SqlParameter In aspParams
        ' The parameter name doubles as the column name in the WHERE text, so a filter on
        ' ContactID must be passed as "@ContactID". A name without the '@' is rejected before any
        ' connection is opened.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Trim removes '@' from both ends of the name, e.g. "@ContactID" gives "[ContactID] =
        ' @ContactID". All filters are joined with AND. An empty ParamArray leaves out the WHERE
        ' and returns every row.
        strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
#End Region

      ' This overload opens and disposes its own connection, so the query runs outside any
      ' transaction the caller holds. Use the overloads taking a connection and transaction to
      ' read inside one.
      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          ' A SqlParameter can belong to only one command's collection at a time, so callers
          ' should pass new SqlParameter objects on each call rather than reuse ones already added
          ' to another command.
          scCommand.Parameters.AddRange(aspParams)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            ' Rows are appended to the DataSet table named "eaCheckOutFrequency", which is created
            ' on first use. Two calls without clearing it give every row twice, unless that table
            ' has a primary key, in which case matching rows are refreshed instead.
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Every other failure, including a bad parameter name, reaches the caller as an
      ' ApplicationException with the original exception as InnerException.
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
    ' The same filters as Fill, followed by a checked ORDER BY.
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
      ' The ORDER BY goes after the WHERE. OrderByClause throws for any term it cannot match, so
      ' an unsupported sort column fails before any connection is opened, and the error arrives
      ' wrapped in an ApplicationException.
      strSQL &= " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillLike() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)
    ' Pattern matching applies only to String values. Other types still compare with "=".
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      ' The '@' check and the column name rule are the same as in Fill. Only the choice between
      ' LIKE and "=" differs.
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Only String values get LIKE, so the caller supplies any wildcards, e.g. "Smi%". A string
        ' without % or _ behaves like an equality test. Values of any other type use "=", so a
        ' DBNull value matches no row, because comparing NULL with = is never true.
        If TypeOf spParam.Value Is String Then
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' With no parameters this returns every row, the same as Fill without parameters.
      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
#End Region

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillLike(DataSet, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillLikeSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      ' The same rules as FillLike apply: String values use LIKE, other values use "=".
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
      ' Sorting rules are those of OrderByClause.
      strSQL &= " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillLikeSort(DataSet, strOrderBy, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the given DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="guidCheckOutFrequencyID">
  '''   <see cref="Guid"/></param>
  ''' <remarks>
  '''   The Fill() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal guidCheckOutFrequencyID As Guid)
    ' The ID is always sent as a parameter, never inserted into the SQL text.
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"
#End Region

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          ' AddWithValue with a Guid sends a uniqueidentifier parameter, so the comparison is not
          ' done on text.
          scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, CheckOutFrequencyID)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the given DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="guidCheckOutFrequencyID">
  '''   <see cref="Guid"/></param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal guidCheckOutFrequencyID As Guid)
    Try

#Region "Build SQL SELECT String"
      ' The single-row filter and the ORDER BY are both fixed text apart from the checked sort
      ' terms.
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID" _
      & " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()
        Using scCommand As New SqlCommand(strSQL, scConnection)
          ' Same typed parameter as Fill by ID.
          scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
          Using daDataAdapter As New SqlDataAdapter(scCommand)
            daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
          End Using
        End Using
        scConnection.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, CheckOutFrequencyID)

  ''' <summary>
  '''   Retrieve all Rows in the database and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <remarks>
  '''   The Fill() function retrieves all data from the database, and inserts that data into a supplied
  '''   DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)
    ' Reads every row, with no filter and no sort.
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"
#End Region

      ' The caller owns this connection: it is neither opened nor disposed here. If it is closed,
      ' the adapter opens it for the fill and closes it again. If it is open, it is left open.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          ' A connection with a pending local transaction cannot run a command that has no
          ' transaction set. Use the overloads that take the SqlTransaction in that case.
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, Connection)

  ''' <summary>
  '''   Retrieve all Rows in the database sorted by the specified column, and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)
    Try

#Region "Build SQL SELECT String"
      ' The whole table is read and sorted; there is no filter in this overload.
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      ' Caller-owned connection, as in Fill(DataSet, SqlConnection). A pending transaction on it
      ' makes this command fail.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, Connection)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The Fill() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      ' The same parameter naming rule as the first Fill applies here.
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
#End Region

      ' The connection is used as given and is left in the state it was in before the call.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, Connection, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
      ' The sort is added after the filters, as in FillSort without a connection.
      strSQL &= " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      ' Caller-owned connection. Use the transaction overloads if a transaction is pending on it.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, Connection, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillLike() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      ' The same LIKE and "=" choice as in FillLike.
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
#End Region

      ' Caller-owned connection. It is not opened, closed or disposed here.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillLike(DataSet, Connection, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The FillLikeSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The same LIKE and "=" choice as in FillLike.
        If TypeOf spParam.Value Is String Then
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
      ' Sort terms go through OrderByClause and throw when they cannot be matched.
      strSQL &= " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      ' Caller-owned connection, left in the state it was in before the call.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddRange(aspParams)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillLikeSort(DataSet, strOrderBy, Connection, WhereParameter)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the given DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="guidCheckOutFrequencyID">
  '''   <see cref="Guid"/></param>
  ''' <remarks>
  '''   The Fill() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID"
#End Region

      ' Caller-owned connection with the same typed Guid parameter as Fill by ID.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, Connection, CheckOutFrequencyID)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the given DataSet
  '''   sorted by the specified column</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="guidCheckOutFrequencyID">
  '''   <see cref="Guid"/></param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidCheckOutFrequencyID As Guid)
    Try

#Region "Build SQL SELECT String"
      ' The ID filter comes before the ORDER BY. Only the sort terms vary.
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " WHERE [CheckOutFrequencyID] = @CheckOutFrequencyID" _
      & " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      ' Caller-owned connection. A pending transaction on it makes this command fail.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@CheckOutFrequencyID", guidCheckOutFrequencyID)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, Connection, CheckOutFrequencyID)

  ''' <summary>
  '''   Retrieve all Rows in the database and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="stTransaction">
  '''   An existing database SqlTransaction</param>
  ''' <remarks>
  '''   The Fill() function retrieves all data from the database, and inserts that data into a supplied
  '''   DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"
#End Region

      ' The transaction must belong to scConnection. The command runs inside it, so rows it has
      ' written but not yet committed are included in the result.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, Connection, Transaction)

  ''' <summary>
  '''   Retrieve all Rows in the database sorted by the specified column, and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="strOrderBy">
  '''   Specifies the column to sort by</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="stTransaction">
  '''   An existing database SqlTransaction</param>
  ''' <remarks>
  '''   The FillSort() function sorts the result set by the specified column</remarks>
  Friend Overloads Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
    Try

#Region "Build SQL SELECT String"
      ' The whole table is read and sorted inside the caller's transaction.
      Dim strSQL As String = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]" _
      & " ORDER BY " & OrderByClause(strOrderBy)
#End Region

      ' The transaction must belong to scConnection. Uncommitted rows written by it are included
      ' in the result.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'FillSort(DataSet, strOrderBy, Connection, Transaction)

  ''' <summary>
  '''   Retrieve all Rows in the database for the specified parameters and put into the supplied DataSet</summary>
  ''' <param name="dsDataSet">
  '''   The <see cref="DataSet"/> to fill with data</param>
  ''' <param name="scConnection">
  '''   An existing database Connection</param>
  ''' <param name="stTransaction">
  '''   An existing database SqlTransaction</param>
  ''' <param name="aspParams">
  '''   An Array of <see cref="SqlParameter"/> that represent parameters in the database to filter data on</param>
  ''' <remarks>
  '''   The Fill() function retrieves a set of data from the database, and inserts that data into a
  '''   supplied DataSet</remarks>
  Friend Overloads Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
    Try

#Region "Build SQL SELECT String"
      Dim strSQL As String
      Dim strParams As New List(Of String)
      strSQL = "" _
      & "SELECT" _
      & " [CheckOutFrequencyID], [ContactID], [CheckOutFrequencyDateTime], [CheckOutFrequencyIsMorning]" _
      & " FROM [eaCheckOutFrequency]"

      ' The same parameter naming rule as the first Fill applies here.
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        strParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If strParams.Count > 0 Then strSQL &= " WHERE " & Join(strParams.ToArray(), " AND ")
#End Region

      ' The command runs inside the caller's transaction. Neither the connection nor the
      ' transaction is committed, closed or disposed here.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)
        Using daDataAdapter As New SqlDataAdapter(scCommand)
          ' Rows are appended to the existing DataSet table, as in the other overloads.
          daDataAdapter.Fill(dsDataSet, "eaCheckOutFrequency")
        End Using
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clseaCheckOutFrequency.Fill: Error retrieving data from table ""eaCheckOutFrequency"": " & ex.Message, ex)
    End Try
  End Sub 'Fill(DataSet, Connection, Transaction, WhereParameter)

  ''' <summary>
  '''   Builds the ORDER BY list from a comma separated list of column names of this table, each
  '''   optionally bracketed and optionally followed by ASC or DESC</summary>
  Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
    ' The sort text is never copied into the SQL. Each term is matched against this fixed list and
    ' rebuilt from the matched name, so only these four bracketed names and ASC or DESC can reach
    ' the ORDER BY.
    Dim astrColumns() As String = {"CheckOutFrequencyID", "ContactID", "CheckOutFrequencyDateTime", "CheckOutFrequencyIsMorning"}
    Dim strTerms As New List(Of String)
    ' Example: "contactid desc, [CheckOutFrequencyDateTime]" becomes "[ContactID] DESC,
    ' [CheckOutFrequencyDateTime]". An empty string, a trailing comma or ",," gives an empty term
    ' and throws, so the sort overloads cannot be called with blank text to mean "no sort".
    ' Nothing fails on Split, and the callers wrap that failure too.
    For Each strItem As String In strOrderBy.Split(","c)
      ' Spaces and tabs both separate the column from the direction, and a run of them counts as
      ' one, so "ContactID   DESC" has two parts. A third word after the direction makes the term
      ' invalid.
      Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
      If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy, "strOrderBy")
      Dim strColumn As String = astrParts(0)
      ' The length test keeps "[]" from being stripped to an empty name, which then matches no
      ' column and throws. Only one pair of brackets is removed, so "[[ContactID]]" is rejected.
      If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then strColumn = strColumn.Substring(1, strColumn.Length - 2)
      Dim strMatch As String = Nothing
      For Each strName As String In astrColumns
        ' Matching ignores case, but the spelling from the list is what gets written into the SQL.
        ' The names are distinct, so at most one of them can match.
        If String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strName
      Next
      If strMatch Is Nothing Then Throw New ArgumentException("Invalid sort column: " & astrParts(0), "strOrderBy")
      Dim strTerm As String = "[" & strMatch & "]"
      If astrParts.Length = 2 Then
        If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
          ' The direction is written in upper case. A term without one takes the server default,
          ' which is ascending.
          strTerm &= " " & astrParts(1).ToUpperInvariant()
        Else
          Throw New ArgumentException("Invalid sort direction: " & astrParts(1), "strOrderBy")
        End If
      End If
      strTerms.Add(strTerm)
    Next
    Return Join(strTerms.ToArray(), ", ")
  End Function 'OrderByClause(strOrderBy)

#End Region

End Class
