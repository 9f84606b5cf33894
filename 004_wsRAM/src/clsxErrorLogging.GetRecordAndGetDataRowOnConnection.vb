Option Explicit On
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Class clsxErrorLogging

#Region " Property Procedures - Select "

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataSet of all the errorloggings.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        ' Each parameter name minus its "@" is used as the column name, so "@UserID" produces
        ' "[UserID] = @UserID". A name that is not a column of xErrorLogging fails only when the
        ' query runs, and surfaces as the wrapped error below.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        ' Trim removes "@" from both ends of the name, not only the front.
        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        ' All conditions are joined with AND, so a row must match every filter. With no parameters
        ' there is no WHERE clause and the whole table comes back. Example: "@UserID" and "@LogId"
        ' give "WHERE [UserID] = @UserID AND [LogId] = @LogId".
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

#Region " Retrieve Record "

      ' The adapter names the filled table "xErrorLogging", so callers read it from
      ' Tables("xErrorLogging"). No match gives zero rows, not an error.
      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        ' The caller's SqlParameter objects are added to this command as they are. A SqlParameter
        ' can be held by only one parameter collection, so pass new parameter objects to each call
        ' instead of reusing ones already added elsewhere.
        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      ' Rethrown as is, so a thread abort is not wrapped in ApplicationException like the other
      ' errors below.
      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Same exact-match filtering as GetDataSet, with an ORDER BY added after the WHERE clause.
  ''' strOrderBy is a comma-separated list of columns in the form ValidateOrderBy accepts.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

      'Add order by
      ValidateOrderBy(strOrderBy)
      ' The sort text is concatenated instead of passed as a parameter, because SQL parameters
      ' cannot stand for column names. ValidateOrderBy must keep running before this line.
      strSQL &= " ORDER BY " & strOrderBy

#End Region

#Region " Retrieve Record "

      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Like GetDataSet, except that string-valued filters use pattern matching instead of equality.
  ''' With no parameters every row is returned.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        ' Only String values are compared with LIKE, so the caller supplies any "%" or "_"
        ' wildcards. "%timeout%" matches any description containing "timeout", while a value with
        ' no wildcards acts as an exact match. Non-string values, including DBNull.Value, use "=",
        ' and "= NULL" matches no rows under SQL Server's default ANSI_NULLS setting.
        If TypeOf sqlParam.Value Is String Then
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

#Region " Retrieve Record "

      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Pattern-matching filters as in GetDataSetLike, plus a validated ORDER BY placed after the
  ''' WHERE clause.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        If TypeOf sqlParam.Value Is String Then
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

      'Add order by
      ValidateOrderBy(strOrderBy)
      ' Concatenated, not parameterized, so the ValidateOrderBy call just above must stay in front
      ' of it.
      strSQL &= " ORDER BY " & strOrderBy

#End Region

#Region " Retrieve Record "

      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataSet of the selected ErrorLogging.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetDataSet(ByVal lngLogId As Long) As DataSet

    '#### Error Handler
    Try

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging] " & _
                             "WHERE [LogId] = @LogId"

      ' Selects by LogId. AddWithValue infers bigint from the Long, and an id with no row gives an
      ' empty table.
      Dim objDataSet As DataSet

      '# Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Add the paremter
          sqlCommand.Parameters.AddWithValue("@LogId", lngLogId)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using

        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' The sort is validated before it goes into the SQL string, and a bad sort throws before any
  ''' connection is opened. Because the WHERE fixes a single LogId, the sort only changes the result
  ''' when more than one row shares that id.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngLogId As Long) As DataSet

    '#### Error Handler
    Try

      'Check the sort order
      ValidateOrderBy(strOrderBy)

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging] " & _
                             "WHERE [LogId] = @LogId " & _
                             "ORDER BY " & strOrderBy

      Dim objDataSet As DataSet

      '# Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Add the paremter
          sqlCommand.Parameters.AddWithValue("@LogId", lngLogId)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using

        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataSet: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataSet of the selected ErrorLogging.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetRecord(ByVal lngLogId As Long) As DataSet

    '#### Error Handler
    Try

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging] " & _
                             "WHERE [LogId] = @LogId"

      ' Same query and result as GetDataSet(Long); only the prefix of the wrapped error differs.
      Dim objDataSet As DataSet

      '# Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Add the paremter
          sqlCommand.Parameters.AddWithValue("@LogId", lngLogId)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using

        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetRecord: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns every row that matches all the exact filters, not just one row. With no parameters the
  ''' whole table comes back.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

#Region " Retrieve Record "

      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetRecord: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Returns every row that matches all filters, with string values pattern matched as in
  ''' GetDataSetLike.
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        If TypeOf sqlParam.Value Is String Then
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

#Region " Retrieve Record "

      Dim objDataSet As DataSet

      'Connect to the database
      Using sqlConnection As New SqlConnection(gConnectionString)

        'Open the connection
        sqlConnection.Open()

        Using sqlCommand As New SqlCommand(strSQL, sqlConnection)

          'Assign params
          sqlCommand.Parameters.AddRange(aspParams)

          'Retrieve record
          Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

            'Setup a new typed dataset
            objDataSet = New DataSet

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataSet, "xErrorLogging")

          End Using
        End Using

        'Close the connection
        sqlConnection.Close()
      End Using

#End Region

      'Return the dataset
      Return objDataSet

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetRecord: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataRow of the selected ErrorLogging.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

    'Setup default
    GetDataRow = Nothing

    '#### Error Handler
    Try

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          Using objDataTable As New DataTable("xErrorLogging")

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataTable)

            'Verify record was found
            If objDataTable.Rows.Count > 0 Then
              'Return the first (only) row
              GetDataRow = objDataTable.Rows(0)
            End If

          End Using
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataRow: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' The caller owns scConnection. Fill opens it if it is closed and closes it again afterwards,
  ''' but leaves an already open connection open. This overload and the unfiltered one above return
  ''' only the first row and discard the rest. With no ORDER BY, SQL does not define which row comes
  ''' first, and the result is Nothing when no row matches.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

    'Setup default
    GetDataRow = Nothing

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Assign params
        sqlCommand.Parameters.AddRange(aspParams)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          Using objDataTable As New DataTable("xErrorLogging")

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataTable)

            'Verify record was found
            If objDataTable.Rows.Count > 0 Then
              'Return the first (only) row
              GetDataRow = objDataTable.Rows(0)
            End If

          End Using
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataRow: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Pattern-matching version of GetDataRow. When a pattern matches several rows, only the first is
  ''' returned, and which one is first is not defined without an ORDER BY. The result is Nothing
  ''' when none match.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

    'Setup default
    GetDataRowLike = Nothing

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        If TypeOf sqlParam.Value Is String Then
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
        Else
          slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
        End If

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Assign params
        sqlCommand.Parameters.AddRange(aspParams)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          Using objDataTable As New DataTable("xErrorLogging")

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataTable)

            'Verify record was found
            If objDataTable.Rows.Count > 0 Then
              'Return the first (only) row
              GetDataRowLike = objDataTable.Rows(0)
            End If

          End Using
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataRow: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Filtered by LogId on the caller's connection. Returns the first matching row, or Nothing if
  ''' the id is not found.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                    ByVal lngLogId As Long) As DataRow

    'Setup default
    GetDataRow = Nothing

    '#### Error Handler
    Try

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging] " & _
                             "WHERE [LogId] = @LogId"

      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Add the paremter
        sqlCommand.Parameters.AddWithValue("@LogId", lngLogId)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          Using objDataTable As New DataTable("xErrorLogging")

            'Retrieve the record from the database
            sqlDataAdapter.Fill(objDataTable)

            'Verify record was found
            If objDataTable.Rows.Count > 0 Then
              'Return the first (only) row
              GetDataRow = objDataTable.Rows(0)
            End If

          End Using
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataRow: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataTable of all the ErrorLoggings.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

    '#### Error Handler
    Try

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          GetDataTable = New DataTable("xErrorLogging")

          'Retrieve the record from the database
          sqlDataAdapter.Fill(GetDataTable)

        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      ' Rethrown unwrapped so callers can still tell a thread abort apart from a data error.
      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataTable: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Validates the sort before building the SQL and returns all rows in that order. The caller's
  ''' connection is opened and closed by Fill only if it was closed to begin with.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection) As DataTable

    '#### Error Handler
    Try

      'Check the sort order
      ValidateOrderBy(strOrderBy)

      '# Setup the SQL string
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging] " & _
                             "ORDER BY " & strOrderBy


      '# Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)

        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          GetDataTableSort = New DataTable("xErrorLogging")

          'Retrieve the record from the database
          sqlDataAdapter.Fill(GetDataTableSort)

        End Using
      End Using

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataTable: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  ' Return a DataTable of all the ErrorLoggings.
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataTable

    '#### Error Handler
    Try

#Region " Setup Params "

      ' Exact-match filters joined with AND, as in GetDataSet, but run on the caller's connection.
      ' An empty ParamArray returns the whole table.
      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        ' The leading "@" is required because each name serves both as the SQL placeholder and,
        ' with the "@" removed, as the column name.
        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

#End Region

#Region " Retrieve Record "

      'Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)


        'Assign params
        sqlCommand.Parameters.AddRange(aspParams)


        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          GetDataTable = New DataTable("xErrorLogging")


          'Retrieve the record from the database
          sqlDataAdapter.Fill(GetDataTable)

        End Using
      End Using


#End Region

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataTable: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Filtered and sorted table on the caller's connection. The sort is checked after the WHERE is
  ''' built but before the command is created, so an invalid sort never reaches the server.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataTable

    '#### Error Handler
    Try

#Region " Setup Params "

      Dim slPieces As New List(Of String)
      Dim sqlParam As SqlParameter

      'Setup SQL
      Dim strSQL As String = "SELECT " & _
                               "[LogId], " & _
                               "[LogDescription], " & _
                               "[LogDate], " & _
                               "[UserID] " & _
                             "FROM [xErrorLogging]"

      'Setup where
      For Each sqlParam In aspParams

        If Not sqlParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. " & _
                                         "Parameter: " & sqlParam.ParameterName)
        End If

        slPieces.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)

      Next

      'Combine where
      If slPieces.Count > 0 Then
        strSQL &= " WHERE " & Join(slPieces.ToArray, " AND ")
      End If

      'Add order by
      ValidateOrderBy(strOrderBy)
      ' Concatenated after the WHERE clause, so it relies on the ValidateOrderBy call directly
      ' above.
      strSQL &= " ORDER BY " & strOrderBy

#End Region

#Region " Retrieve Record "

      'Connect to the database
      Using sqlCommand As New SqlCommand(strSQL, scConnection)


        'Assign params
        sqlCommand.Parameters.AddRange(aspParams)


        'Retrieve record
        Using sqlDataAdapter As New SqlDataAdapter(sqlCommand)

          'Setup a new typed datatable
          GetDataTableSort = New DataTable("xErrorLogging")


          'Retrieve the record from the database
          sqlDataAdapter.Fill(GetDataTableSort)

        End Using
      End Using


#End Region

    Catch ex As Threading.ThreadAbortException

      Throw


    Catch ex As Exception

      'Raise the error (<Classname>.<Method> & Error)
      Throw New ApplicationException("clsxErrorLogging.GetDataTable: " & _
                                     "Error retrieving data from table ""xErrorLogging"": " & _
                                     ex.Message, ex)

    End Try

  End Function

#End Region

End Class
