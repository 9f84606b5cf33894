' Reads rows of the eaMaintenanceAdditional table into a DataTable or a DataSet. Rows are filtered
' by the MaintenanceAdditionalID key, by caller-supplied SqlParameter objects, or not at all, and
' can optionally be sorted. Every retrieval method selects the same eight columns, opens its own
' connection from ApplicationVariables.gConnectionString, fills the result through a
' SqlDataAdapter and closes the connection before returning. In the parameter-driven methods, each
' WHERE column is taken from a parameter name and the conditions are joined with AND. The sort
' variants send the caller's order text through BuildOrderBy, which rebuilds it from the
' masSortColumns whitelist. Any failure other than a thread abort is rethrown as an
' ApplicationException that names the table and keeps the original as its inner exception.
Imports System.Data.SqlClient

Imports ZenlaRixBusinessFramework

'******************************************************************************
' Object: clseaMaintenanceAdditional
'******************************************************************************
Partial Friend NotInheritable Class clseaMaintenanceAdditional

#Region "Database Retrieval Methods - Multiple Records"

  ''' <summary>
  ''' Whitelist of column names accepted in sort expressions. It lists the same eight columns the
  ''' queries select, and BuildOrderBy writes the matched entry into the SQL rather than the
  ''' caller's spelling, so only these names can appear after ORDER BY.
  ''' </summary>
  Private Shared ReadOnly masSortColumns() As String = { _
    "MaintenanceAdditionalID", "AdditionalDateTime", "MaintenanceDateTime", "AssetID", _
    "AdditionalNote", "AdditionalGroupID", "AdditionalAction", "AdditionalAssignTo"}

  ''' <summary>
  ''' Turns a comma-separated sort expression into an ORDER BY list by checking each item against
  ''' masSortColumns plus an optional direction. For example, "assetid desc, [AdditionalDateTime]"
  ''' becomes "[AssetID] DESC, [AdditionalDateTime]". One bad item rejects the whole expression with
  ''' an ArgumentException that quotes the full input. Because the retrieval methods call this
  ''' inside their Try blocks, that exception reaches their callers wrapped in an
  ''' ApplicationException.
  ''' </summary>
  Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

    ' Collects the validated items in the caller's order, ready for joining at the end.
    Dim lstrItems As New List(Of String)

    ' A null expression is rejected here. An empty string gets past this check but fails below,
    ' because it produces one item with no words.
    If strOrderBy Is Nothing Then
      Throw New ArgumentException("Sort expression missing.")
    End If

    ' Each comma-separated item is validated on its own, so a trailing or doubled comma such as
    ' "AssetID," produces an empty item that is rejected.
    For Each strItem As String In strOrderBy.Split(","c)
      ' Splitting on spaces and tabs with empty entries removed lets "AssetID   DESC" or
      ' tab-separated input produce exactly two words, and the Trim first drops padding around the
      ' comma.
      Dim astrParts() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
      ' Zero words means an empty item. Three or more words, such as "AssetID DESC extra", cannot
      ' be a column plus a direction.
      If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
        Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
      End If

      ' The first word is always treated as the column; the optional second word is the direction.
      Dim strColumn As String = astrParts(0)
      ' One pair of surrounding brackets is removed so "[AssetID]" matches. The length check stops
      ' "[]" from becoming an empty name; it is left as is and then fails the whitelist lookup.
      If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
        strColumn = strColumn.Substring(1, strColumn.Length - 2)
      End If

      ' The ordinal comparison ignores case, so "assetid" finds "AssetID". Array.Find returns
      ' Nothing when no entry matches.
      Dim strMatch As String = Array.Find(masSortColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
      If strMatch Is Nothing Then
        Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
      End If

      ' The column is wrapped in brackets again, using the whitelist's own spelling.
      Dim strItemSQL As String = "[" & strMatch & "]"
      If astrParts.Length = 2 Then
        ' The only accepted second words are ASC and DESC, in any letter case. They are written
        ' out in upper case, so "desc" becomes "DESC".
        If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
           String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
          strItemSQL &= " " & astrParts(1).ToUpperInvariant()
        Else
          Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
        End If
      End If

      ' Items are added only after the column and direction both pass, so the list never holds a
      ' partly checked item.
      lstrItems.Add(strItemSQL)
    Next strItem

    ' Items are rejoined with ", " in their original order. The list always has at least one
    ' entry, because an empty expression throws before this point.
    Return String.Join(", ", lstrItems.ToArray)

  End Function 'BuildOrderBy

  ''' <summary>
  ''' Fetches rows into a DataTable, with one condition per SqlParameter. String values are compared
  ''' with LIKE and all other values with equals. No wildcards are added, so a caller wanting a
  ''' partial match puts characters such as % into the parameter value itself. With no parameters,
  ''' the whole table is returned.
  ''' </summary>
  Friend Shared Function GetDataTableLike( _
  ByVal ParamArray aspParams() As SqlParameter) As DataTable

    Dim sSQL As String
    Dim dt As DataTable
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL    
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' This exception is thrown inside the Try, so the general Catch below wraps it in a
          ' second ApplicationException instead of passing it to the caller unchanged.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        If TypeOf spParam.Value Is String Then
          'As string want to use LIKE comparison
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spParam.ParameterName)
        Else
          'As not string just do =
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)
        End If

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' Conditions are ANDed in parameter order. Each column name is the parameter name with "@"
        ' characters trimmed from both ends. For example, @AssetID holding a Guid and
        ' @AdditionalNote holding "%pump%" produce " WHERE [AssetID] = @AssetID AND
        ' [AdditionalNote] LIKE @AdditionalNote". A value of Nothing is not a String, so it gets
        ' "=".
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      ' Each call opens its own connection. The Using blocks dispose the command, adapter and
      ' connection even when Fill throws.
      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' The parameter objects that named the columns also supply the values, so the names in
          ' the SQL text and in the command's collection always agree.
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ' The table is named after the database table. A query with no matches leaves it with
            ' no rows rather than returning Nothing.
            dt = New DataTable("eaMaintenanceAdditional")
            oDataAdapter.Fill(dt)
          End Using
        End Using
        ' Closing here returns the connection before the Using block disposes it on the success
        ' path.
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' A thread abort is rethrown unchanged, which keeps it out of the ApplicationException
      ' wrapping below.
      Throw

    Catch ex As System.Exception
      ' The message labels the failure as GetDataTable and keeps the caught exception as
      ' InnerException.
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataTable: " & _
        "Error retrieving data from table """ & _
        "eaMaintenanceAdditional" & """: " & _
        ex.Message, ex)

    End Try

    ' This line is reached only after a successful fill, because every failure path above throws.
    Return dt

  End Function 'GetDataTableLike

  ''' <summary>
  ''' Filters exactly as GetDataTableLike does, then appends an ORDER BY built by BuildOrderBy after
  ''' the WHERE clause. The sort text is required: Nothing or an unlisted column raises an error
  ''' before any connection is opened.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort( _
  ByVal strOrderBy As String, _
  ByVal ParamArray aspParams() As SqlParameter) As DataTable

    Dim sSQL As String
    Dim dt As DataTable
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL    
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Every parameter is checked before the connection is opened, so a badly named parameter
          ' fails without a database round trip.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        If TypeOf spParam.Value Is String Then
          'As string want to use LIKE comparison
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spParam.ParameterName)
        Else
          'As not string just do =
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)
        End If

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' In T-SQL, ORDER BY must follow WHERE, which is why the sort clause is appended only
        ' after the conditions are in place.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      'Add order to SQL
      sSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

      ' Execution reaches this point only when BuildOrderBy accepted the sort text, so the
      ' statement sent to the server has a whitelisted ORDER BY.
      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            dt = New DataTable("eaMaintenanceAdditional")
            ' Rows arrive in the database's sort order, and the DataTable keeps that order.
            oDataAdapter.Fill(dt)
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataTable: " & _
        "Error retrieving data from table """ & _
        "eaMaintenanceAdditional" & """: " & _
        ex.Message, ex)

    End Try

    ' The returned table holds the rows that match all conditions, in the requested order.
    Return dt

  End Function 'GetDataTableLikeSort

  ''' <summary>
  ''' Fetches records forming a DataTable
  ''' </summary>
  ''' <param name="guidMaintenanceAdditionalID">MaintenanceAdditionalID value for a record to fetch</param>
  ''' <returns>DataTable containing records forming this table as rows</returns>
  ''' <remarks>
  ''' Fetches a single row or no row for <paramref>key value</paramref>.
  ''' </remarks>
  Friend Shared Function GetDataTable( _
  ByVal guidMaintenanceAdditionalID As Guid) As DataTable

    ' The key lookup needs no dynamic WHERE list; the condition is fixed in the SQL text.
    Dim sSQL As String
    Dim dt As DataTable

    Try

      ' The key is bound as a parameter, not concatenated into the text, so any Guid value is sent
      ' unchanged.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' AddWithValue infers the parameter's SQL type from the Guid argument, so no explicit
          ' type is set.
          oCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            dt = New DataTable("eaMaintenanceAdditional")
            oDataAdapter.Fill(dt)
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataTable: " & _
        "Error retrieving data from table """ & _
        "eaMaintenanceAdditional" & """: " & _
        ex.Message, ex)

    End Try

    ' The result holds every row whose MaintenanceAdditionalID equals the key, or no rows when
    ' none does.
    Return dt

  End Function 'GetDataTable

  ''' <summary>
  ''' Performs the same key lookup as GetDataTable with a validated ORDER BY added. The sort only
  ''' affects rows that share the requested MaintenanceAdditionalID.
  ''' </summary>
  Friend Shared Function GetDataTableSort( _
  ByVal strOrderBy As String, _
  ByVal guidMaintenanceAdditionalID As Guid) As DataTable

    Dim sSQL As String
    Dim dt As DataTable

    Try

      ' BuildOrderBy runs while this string is built inside the Try, so an invalid sort is
      ' reported before the connection opens.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & BuildOrderBy(strOrderBy)

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' The parameter name must match the placeholder in the SQL text exactly, including the
          ' "@".
          oCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            dt = New DataTable("eaMaintenanceAdditional")
            oDataAdapter.Fill(dt)
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataTable: " & _
        "Error retrieving data from table """ & _
        "eaMaintenanceAdditional" & """: " & _
        ex.Message, ex)

    End Try

    Return dt

  End Function 'GetDataTableSort

  ''' <summary>
  ''' Fetches records forming a DataSet
  ''' </summary>
  ''' <returns>DataSet containing records forming this table as rows</returns>
  ''' <remarks>
  ''' All rows are retrieved.
  ''' </remarks>
  Friend Shared Function GetDataSet() As DataSet

    ' This overload takes no arguments, so the statement has no WHERE clause and no parameters.
    Dim sSQL As String
    Dim ds As DataSet

    Try

      ' Every row of the table is read into memory in one call.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            ' Filling with a table name creates a DataTable called eaMaintenanceAdditional inside
            ' the new DataSet, so callers can find the rows under that name in ds.Tables.
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      ' DataSet methods use the label GetDataSet in their error message, while DataTable methods
      ' use GetDataTable.
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSet

  ''' <summary>
  ''' Fetches records forming a DataSet
  ''' </summary>
  ''' <returns>DataSet containing records forming this table as rows</returns>
  ''' <remarks>
  ''' All rows are retrieved.
  ''' </remarks>
  Friend Shared Function GetDataSetSort( _
  ByVal strOrderBy As String) As DataSet

    ' This is the unfiltered read, with a caller-chosen order.
    Dim sSQL As String
    Dim ds As DataSet

    Try

      ' There is no WHERE clause, so the ORDER BY directly follows the table name.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] ORDER BY " & BuildOrderBy(strOrderBy)

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            ' Rows are stored in the order the server returns them, which follows the validated
            ' sort.
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSetSort

  ''' <summary>
  ''' Unlike the Like variants, this overload turns every parameter into an equality test whatever
  ''' its value type, so a string must match the column value exactly. A call with no arguments
  ''' resolves to the parameterless GetDataSet overload instead.
  ''' </summary>
  Friend Shared Function GetDataSet( _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Name validation happens before any connection is opened, but the error is still
          ' wrapped by the Catch below.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' For example, @AssetID alone produces " WHERE [AssetID] = @AssetID". Extra parameters
        ' each add another AND term.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' The caller's parameters are attached to this command as they are, with their values
          ' and types.
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSet

  ''' <summary>
  ''' Equality filtering plus a validated ORDER BY. Because a (String, Guid) overload also exists,
  ''' passing a single Guid after the sort text selects the key lookup rather than this ParamArray
  ''' version.
  ''' </summary>
  Friend Shared Function GetDataSetSort( _
  ByVal strOrderBy As String, _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' The "@" check comes before the column name is derived, because the derivation assumes
          ' the prefix is present.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' Conditions join with AND, so every parameter must match for a row to be returned.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      'Add order to SQL
      sSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' No parameters are added beyond the caller's, so each placeholder in the WHERE text has
          ' exactly one matching value.
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSetSort

  ''' <summary>
  ''' Filters as GetDataTableLike does, but returns the rows as the eaMaintenanceAdditional table
  ''' inside a new DataSet.
  ''' </summary>
  Friend Shared Function GetDataSetLike( _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Both the name check and the LIKE-or-equals choice are made per parameter, so a single
          ' call can mix the two kinds of test.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        If TypeOf spParam.Value Is String Then
          'As string want to use LIKE comparison
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spParam.ParameterName)
        Else
          'As not string just do =
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)
        End If

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' With no parameters, the WHERE clause is omitted and every row is returned.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            ' The DataSet form lets callers hand the result to code that expects a DataSet rather
            ' than a lone DataTable.
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSetLike

  ''' <summary>
  ''' Combines the LIKE-for-strings filtering of GetDataSetLike with a validated ORDER BY appended
  ''' after the conditions.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort( _
  ByVal strOrderBy As String, _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' A misnamed parameter stops the query before BuildOrderBy is consulted.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        If TypeOf spParam.Value Is String Then
          'As string want to use LIKE comparison
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spParam.ParameterName)
        Else
          'As not string just do =
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)
        End If

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' For example, @AdditionalAction holding "Repl%" adds "[AdditionalAction] LIKE
        ' @AdditionalAction", which matches any value starting with those letters.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      'Add order to SQL
      sSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' Each parameter is attached after the SQL text is complete, and the placeholder names
          ' come from the same objects.
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    ' The result holds the matching rows in the requested order, under the eaMaintenanceAdditional
    ' table name.
    Return ds

  End Function 'GetDataSetLikeSort

#End Region

#Region "Database Retrieval Methods - Single Record"

  ''' <summary>
  ''' Fetches records forming a DataSet
  ''' </summary>
  ''' <param name="guidMaintenanceAdditionalID">MaintenanceAdditionalID value for a record to fetch</param>
  ''' <returns>DataSet containing records forming this table as rows</returns>
  ''' <remarks>
  ''' <paramref>key value</paramref>. For primary key values not "found", a DataSet with no rows is returned.
  ''' </remarks>
  Friend Shared Function GetDataSet( _
  ByVal guidMaintenanceAdditionalID As Guid) As DataSet

    ' Passing a Guid selects this overload rather than the ParamArray GetDataSet, which expects
    ' SqlParameter objects.
    Dim sSQL As String
    Dim ds As DataSet

    Try

      ' The condition is fixed, so no column name is derived from caller input.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          oCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            ' An unknown key still produces a DataSet that contains the named table with no rows.
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSet

  Friend Shared Function GetDataSetSort( _
  ByVal strOrderBy As String, _
  ByVal guidMaintenanceAdditionalID As Guid) As DataSet

    ' Orders the rows of a key lookup, with the sort text validated before it joins the statement.
    Dim sSQL As String
    Dim ds As DataSet

    Try

      ' The ORDER BY follows the fixed key condition, and BuildOrderBy runs before the connection
      ' opens.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID ORDER BY " & BuildOrderBy(strOrderBy)

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' The key is bound the same way as in the unsorted lookup.
          oCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetDataSet: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetDataSetSort

  ''' <summary>
  ''' Fetches a single record forming a DataSet
  ''' </summary>
  ''' <param name="guidMaintenanceAdditionalID">MaintenanceAdditionalID value</param>
  ''' <remarks>
  ''' Assumes that <paramref>key value</paramref> is valid.
  ''' </remarks>
  Friend Shared Function GetRecord( _
  ByVal guidMaintenanceAdditionalID As Guid) As DataSet

    ' Runs the same query as GetDataSet for a Guid; the only difference is the GetRecord label in
    ' its error message.
    Dim sSQL As String
    Dim ds As DataSet

    Try

      ' No row limit is applied, so the DataSet holds every row whose key equals the argument.
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional] WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID"

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          oCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      ' The GetRecord label lets a failure be traced to this method rather than to GetDataSet.
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetRecord: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetRecord

  ''' <summary>
  ''' Fetches a single record forming a DataSet
  ''' </summary>
  ''' <param name="aspParams">the column/value pairs to use as the criteria to select the record</param>
  Friend Shared Function GetRecord( _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' Builds its WHERE list from parameters the same way as the equality GetDataSet overload.
    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' The throw happens per parameter, so the first badly named one ends the call.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' The query has no row limit, so every row meeting all the conditions is returned. With no
        ' parameters, that is the whole table.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          ' The caller's parameters supply the values for the placeholders built above.
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      ' The failure is reported under the GetRecord label, whether it came from name validation,
      ' opening the connection or the fill.
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetRecord: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    Return ds

  End Function 'GetRecord

  ''' <summary>
  ''' Fetches a single record forming a DataSet
  ''' </summary>
  ''' <param name="aspParams">the column/value pairs to use as the criteria to select the record</param>
  Friend Shared Function GetRecordLike( _
  ByVal ParamArray aspParams() As SqlParameter) As DataSet

    ' The LIKE form of GetRecord: string values are matched as patterns, all other values with
    ' equals.
    Dim sSQL As String
    Dim ds As DataSet
    Dim spParam As SqlParameter
    Dim lstrWhere As List(Of String)

    Try

      'Create list for WHERE clauses
      lstrWhere = New List(Of String)

      'Construct SQL        
      sSQL = "SELECT [MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo] FROM [eaMaintenanceAdditional]"

      'Loop through parameters adding WHERE clauses
      For Each spParam In aspParams

        'Parameter name must start with '@'
        If Not spParam.ParameterName.StartsWith("@") Then
          ' Validation comes before any condition is added for this parameter, so no partial WHERE
          ' text is ever sent.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If

        'Add condition to WHERE list
        If TypeOf spParam.Value Is String Then
          'As string want to use LIKE comparison
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " LIKE " & spParam.ParameterName)
        Else
          'As not string just do =
          lstrWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "]" & " = " & spParam.ParameterName)
        End If

      Next spParam

      'Add where criteria to SQL
      If lstrWhere.Count > 0 Then
        ' A pattern such as "%" in a string parameter matches every non-null value of that column,
        ' so the result can contain many rows.
        sSQL &= " WHERE " & String.Join(" AND ", lstrWhere.ToArray)
      End If

      Using oConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        oConnection.Open()
        Using oCommand As New SqlCommand(sSQL, oConnection)
          oCommand.Parameters.AddRange(aspParams)
          Using oDataAdapter As New SqlDataAdapter(oCommand)
            ds = New DataSet()
            ' Results go into the eaMaintenanceAdditional table of a new DataSet, as in the other
            ' DataSet methods.
            oDataAdapter.Fill(ds, "eaMaintenanceAdditional")
          End Using
        End Using
        oConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As System.Exception
      ' The error label is GetRecord, the same as for the equality variant.
      Throw New System.ApplicationException("clseaMaintenanceAdditional" & ".GetRecord: " & _
          "Error retrieving data from table """ & "eaMaintenanceAdditional" & """: " & _
          ex.Message, ex)

    End Try

    ' The caller receives every matching row, because nothing restricts the query to a single
    ' record.
    Return ds

  End Function 'GetRecordLike

#End Region

End Class
