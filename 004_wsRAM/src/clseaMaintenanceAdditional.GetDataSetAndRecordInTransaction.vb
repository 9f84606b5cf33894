Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceAdditional

  'columns that may be used in a sort order
  Private Shared ReadOnly astrOrderByColumns() As String = {"MaintenanceAdditionalID", "AdditionalDateTime", _
    "MaintenanceDateTime", "AssetID", "AdditionalNote", "AdditionalGroupID", "AdditionalAction", "AdditionalAssignTo"}

  'accepts only known columns, each with an optional ASC or DESC
  Private Shared Function CheckOrderByClause(ByVal strOrderBy As String) As String
    If strOrderBy Is Nothing Then
      Throw New ApplicationException("Invalid sort order.")
    End If
    ' Each comma-separated part must be one column, optionally followed by ASC or DESC. For
    ' example, "AssetID DESC, [AdditionalDateTime]" passes, while "AssetID DESC NULLS" fails
    ' because it has three words. An empty string or a trailing comma leaves an empty part, and
    ' that throws.
    For Each strPart As String In strOrderBy.Split(","c)
      ' Only spaces separate a column from its direction. A tab inside a part keeps both in one
      ' word, which then fails the column check.
      Dim astrWords() As String = strPart.Trim.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
      If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
        Throw New ApplicationException("Invalid sort order: " & strOrderBy)
      End If
      ' Enclosing brackets are dropped only for this check, and case is ignored, so "[assetid]"
      ' matches "AssetID".
      If Not astrOrderByColumns.Contains(astrWords(0).Trim("["c, "]"c), StringComparer.OrdinalIgnoreCase) Then
        Throw New ApplicationException("Invalid sort order: " & strOrderBy)
      End If
      If astrWords.Length = 2 AndAlso Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
                                           String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
        Throw New ApplicationException("Invalid sort order: " & strOrderBy)
      End If
    Next
    ' The caller's text is returned unchanged, brackets and case included, and goes straight into
    ' the ORDER BY.
    Return strOrderBy
  End Function

  ''' <summary>
  ''' Returns rows of eaMaintenanceAdditional filtered by the given parameters, with pattern
  ''' matching on strings. scConnection may be open or closed, because the adapter opens a closed
  ''' connection and closes it again after filling. If the connection has a pending transaction,
  ''' stTransaction must be that transaction; otherwise it is Nothing.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
                ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      ' These same parameter objects are added to the command below, so none of them may already
      ' belong to another command's parameter collection.
      For Each spParam In aspParams
        ' The parameter name doubles as the column name, so "@AssetID" filters on [AssetID]. A
        ' name without the leading @ is rejected before the command is created.
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' String values become LIKE so the caller can pass % and _ wildcards; every other type,
        ' such as Guid or DateTime, is compared with =. For example, @AssetID as a Guid plus
        ' @AdditionalNote = "%pump%" gives "[AssetID] = @AssetID AND [AdditionalNote] LIKE
        ' @AdditionalNote".
        If TypeOf spParam.Value Is String Then
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' With no parameters there is no WHERE clause and every row of the table is returned.
      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a datatable instance
          Dim dtDataTable As New DataTable("eaMaintenanceAdditional")

          'run the query
          sdaAdapter.Fill(dtDataTable)

          Return dtDataTable
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      ' A thread abort is rethrown as is, so the general handler below does not wrap it as a data
      ' error.
      Throw
    Catch e As Exception
      ' Every other failure, including a rejected parameter name, is wrapped with the table name,
      ' and the original exception stays in InnerException.
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Same filter as GetDataTableLike, plus an ORDER BY checked against the known columns. A sort
  ''' order of Nothing or an empty sort order throws.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort( _
         ByVal strOrderBy As String, _
         ByVal scConnection As SqlConnection, _
         ByVal stTransaction As SqlTransaction, _
         ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      ' The sort order is checked after the WHERE clause is built. A rejected order throws inside
      ' the Try and reaches the caller wrapped in the ApplicationException below.
      strSelect += " ORDER BY " & CheckOrderByClause(strOrderBy)

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a datatable instance
          Dim dtDataTable As New DataTable("eaMaintenanceAdditional")

          'run the query
          sdaAdapter.Fill(dtDataTable)

          Return dtDataTable
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Looks up a single id. A Guid that matches no row returns an empty table, not Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidMaintenanceAdditionalID As System.Guid) As DataTable
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional] " & _
        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a datatable instance
          Dim dtDataTable As New DataTable("eaMaintenanceAdditional")

          'run the query
          sdaAdapter.Fill(dtDataTable)
          Return dtDataTable
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Same id lookup with a checked ORDER BY. The check runs while the query text is built, before
  ''' the command exists.
  ''' </summary>
  Friend Shared Function GetDataTableSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidMaintenanceAdditionalID As System.Guid) As DataTable
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional] " & _
        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID " & _
        "ORDER BY " & CheckOrderByClause(strOrderBy)

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a datatable instance
          Dim dtDataTable As New DataTable("eaMaintenanceAdditional")

          'run the query
          sdaAdapter.Fill(dtDataTable)
          Return dtDataTable
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Reads the whole table without a filter into a DataSet table named eaMaintenanceAdditional.
  ''' </summary>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional]"

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Reads the whole table without a filter, sorted by the checked order.
  ''' </summary>
  Friend Shared Function GetDataSetSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional] " & _
        "ORDER BY " & CheckOrderByClause(strOrderBy)

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Equality-only filter: string values are compared with =, so % and _ match literally. A call
  ''' with only a connection and a transaction resolves to the two-argument overload above, not to
  ''' this one with an empty array.
  ''' </summary>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Equality-only filter followed by a checked ORDER BY. With no parameters it returns every row,
  ''' sorted.
  ''' </summary>
  Friend Shared Function GetDataSetSort( _
      ByVal strOrderBy As String, _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      strSelect += " ORDER BY " & CheckOrderByClause(strOrderBy)

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Same LIKE-for-strings rule as GetDataTableLike, but returns a DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-for-strings filter followed by a checked ORDER BY, returned as a DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort( _
    ByVal strOrderBy As String, _
    ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      strSelect += " ORDER BY " & CheckOrderByClause(strOrderBy)

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Single-id lookup into a DataSet. A Guid with no match gives an empty table inside the set.
  ''' </summary>
  Friend Shared Function GetDataSet( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidMaintenanceAdditionalID As System.Guid) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional] " & _
        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetDataSet: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Same query and result as GetDataSet by id.
  ''' </summary>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal guidMaintenanceAdditionalID As System.Guid) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] " & _
        "FROM [eaMaintenanceAdditional] " & _
        "WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Equality-only filter. Called with no parameters it builds no WHERE clause and returns every
  ''' row.
  ''' </summary>
  Friend Shared Function GetRecord( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Same LIKE-for-strings rule as GetDataTableLike, returned as a DataSet.
  ''' </summary>
  Friend Shared Function GetRecordLike( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      'create dataset for query results
      Dim strSelect As String
      Dim spParam As SqlParameter
      Dim aliWhere As New List(Of String)

      'build sql query string
      strSelect = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], " & _
        "[AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        If TypeOf spParam.Value Is String Then
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          aliWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If aliWhere.Count > 0 Then
        strSelect += " WHERE " & Join(aliWhere.ToArray, " AND ")
      End If

      'use a using block for the command
      Using scmdCustomQuery As New SqlCommand(strSelect, scConnection, stTransaction)

        'add the passed in parameters
        scmdCustomQuery.Parameters.AddRange(aspParams)

        'use the data adapter inside a using block
        Using sdaAdapter As New SqlDataAdapter(scmdCustomQuery)

          'create a dataset instance
          Dim dsDataSet As New DataSet()

          'run the query
          sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          Return dsDataSet
        End Using
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.GetRecord: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Function

  ''' <summary>
  ''' Uses its own connection from ApplicationVariables.gConnectionString, so it never takes part in
  ''' a caller's transaction. Rows go into the caller's table named eaMaintenanceAdditional. Unless
  ''' that table already has a primary key, a second call appends the same rows again.
  ''' </summary>
  Friend Shared Sub Fill( _
      ByVal dsDataSet As DataSet)
    Try
      'build the select statement
      Dim strSelect As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " & _
        "[AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'create connection and command to fill the parent table
      Using scnConn As New SqlConnection(ApplicationVariables.gConnectionString)
        scnConn.Open()

        Using scmdCommand As New SqlCommand(strSelect, scnConn)

          'create the data adapter inside a using block
          Using sdaAdapter As New SqlDataAdapter(scmdCommand)

            'fill the parent table
            sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          End Using
        End Using

        scnConn.Close()
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Sub

  ''' <summary>
  ''' The sort order is checked while the query text is built, so a rejected order throws before any
  ''' connection is opened.
  ''' </summary>
  Friend Shared Sub FillSort( _
    ByVal dsDataSet As DataSet, _
    ByVal strOrderBy As String)
    Try
      'build the select statement
      Dim strSelect As String = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], " & _
        "[AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] " & _
        "ORDER BY " & CheckOrderByClause(strOrderBy)

      'create connection and command to fill the parent table
      Using scnConn As New SqlConnection(ApplicationVariables.gConnectionString)
        scnConn.Open()

        Using scmdCommand As New SqlCommand(strSelect, scnConn)

          'create the data adapter inside a using block
          Using sdaAdapter As New SqlDataAdapter(scmdCommand)

            'fill the parent table
            sdaAdapter.Fill(dsDataSet, "eaMaintenanceAdditional")

          End Using
        End Using

        scnConn.Close()
      End Using

    Catch e As System.Threading.ThreadAbortException
      Throw
    Catch e As Exception
      Throw New ApplicationException("clseaMaintenanceAdditional.Fill: Error retrieving data from table " & _
                  """eaMaintenanceAdditional"": " & e.Message, e)
    End Try
  End Sub

End Class
