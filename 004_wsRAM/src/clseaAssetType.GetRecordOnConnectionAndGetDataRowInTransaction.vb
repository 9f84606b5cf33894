' Reads rows of the eaAssetType table and returns them as a DataSet, a single DataRow or a
' DataTable. Every method sends the same thirteen-column SELECT and differs only in its filter:
' the AssetTypeID key, caller-supplied SqlParameters whose names double as column names and are
' joined by AND, or no filter at all. The Like variants compare string-valued parameters with
' LIKE, and the Sort variants append a regex-checked ORDER BY. The DataSet methods run on the bare
' connection, while the DataRow and DataTable methods bind the caller's SqlTransaction. The
' methods share no state, and each builds and disposes its own command and adapter.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

#End Region

Partial Friend NotInheritable Class clseaAssetType

#Region " Table Functions "

  'GET Dataset Sorted Functions
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal lngAssetTypeID As Long) As DataSet
    'Returns a Dataset containing the current row based on PK(s) passed in and order by Values passed in
    Try
      ' The sort text is joined into the SQL instead of being passed as a parameter, so it may
      ' hold only a comma-separated list of column names, each with an optional ASC or DESC.
      ' "[AssetTypeName] DESC, [AssetTypeID]" passes. Text with a quote, semicolon, parenthesis or
      ' hyphen raises ArgumentException, which the general catch below wraps in an
      ' ApplicationException.
      If Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

      ' The key goes to the server as the @AssetTypeID parameter, and only the sort text is
      ' concatenated. An empty or whitespace-only strOrderBy passes the check above because the
      ' whole column list in the pattern is optional, and the If then leaves ORDER BY out. For
      ' example, "[AssetTypeName] DESC" produces "... WHERE [AssetTypeID] = @AssetTypeID ORDER BY
      ' [AssetTypeName] DESC".
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID" & _
                             If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection)
        ' AddWithValue takes the SQL type from the .NET value, so the Long is sent as a bigint
        ' parameter.
        scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

        ' Fill opens the connection when it is closed and closes it again afterwards, and it
        ' leaves an already open connection open. The command has no transaction, so it cannot run
        ' on a connection that has a local transaction pending; that error is wrapped by the catch
        ' below.
        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataSetSort = New DataSet()
          ' The result table is named eaAssetType, so callers read it as Tables("eaAssetType"). An
          ' unknown ID gives that table with zero rows, not Nothing.
          sdAdapter.Fill(GetDataSetSort, "eaAssetType")
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      ' A thread abort is rethrown as is, so it keeps its own type and is not wrapped by the
      ' general catch that follows.
      Throw
    Catch Ex As Exception
      ' Every other failure, including the ArgumentException from the sort check, is wrapped with
      ' the table name, and the original is kept as InnerException.
      Throw New ApplicationException("clseaAssetType.GetDataSet: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  'GET Dataset Functions
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                        ByVal lngAssetTypeID As Long) As DataSet
    'Returns a Dataset containing the current row based on PK(s) passed in
    Try
      ' This is the same parameterised key lookup as GetDataSetSort, with no ORDER BY.
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"
      ' There is no transaction argument, so on a connection with a local transaction open, use
      ' the key overloads of GetDataRow or GetDataTable instead.
      Using scCommand As New SqlCommand(strSQL, scConnection)
        scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetRecord = New DataSet()
          ' An ID that matches nothing gives an empty eaAssetType table inside the DataSet. The
          ' result is never Nothing unless an exception is thrown.
          sdAdapter.Fill(GetRecord, "eaAssetType")
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function


  ''' <summary>
  ''' Overload resolution tells the two GetRecord forms apart by argument type. A Long second
  ''' argument selects the key lookup above. SqlParameter arguments, or none at all, select this
  ''' form.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                   ByVal ParamArray aspParams() As SqlParameter) As DataSet
    'Returns a Dataset containing the current row(s) based on value(s) passed in
    Try
      ' Holds one condition per parameter. The conditions are joined with AND below, so a row must
      ' match every supplied value.
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        ' Each parameter name doubles as the column name, so it must carry the '@' prefix. The
        ' ApplicationException thrown here is caught by the general catch below and wrapped a
        ' second time, so callers find it as InnerException.
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' Trim strips '@' from both ends of the name. For example, "@CompanyID" becomes the
          ' condition "[CompanyID] = @CompanyID".
          lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
        End If
      Next

      ' With no parameters the list stays empty, no WHERE is added and every row of the table is
      ' returned. Two parameters, @CompanyID and @AssetTypeIsActive, give "WHERE [CompanyID] =
      ' @CompanyID AND [AssetTypeIsActive] = @AssetTypeIsActive".
      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        ' The caller's own SqlParameter objects are added, so their names are exactly the
        ' placeholders written into the WHERE clause above.
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetRecord = New DataSet()
          sdAdapter.Fill(GetRecord, "eaAssetType")
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  'GET Dataset Functions
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                       ByVal ParamArray aspParams() As SqlParameter) As DataSet
    'Returns a Dataset containing the current row(s) based on value(s) passed in
    Try
      ' Follows the same flow as the criteria overload of GetRecord, except that string values are
      ' matched with LIKE.
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' Only a String Value selects LIKE, and the caller supplies any wildcards. For example,
          ' @AssetTypeName = "Fork%" gives "[AssetTypeName] LIKE @AssetTypeName" and matches names
          ' that start with Fork. A string with no % or _ compares much like equality. Numbers,
          ' Booleans, Nothing and DBNull.Value all take the = branch.
          If TypeOf sp.Value Is String Then
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
          Else
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
          End If
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection)
        ' The parameters are added only after the loop has accepted every name, so a rejected name
        ' stops the method before any command is built.
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetRecordLike = New DataSet()
          sdAdapter.Fill(GetRecordLike, "eaAssetType")
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      ' Failures here are wrapped like those in GetRecord, with the original exception kept as
      ' InnerException.
      Throw New ApplicationException("clseaAssetType.GetRecord: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  'GET DataRow Functions
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                    ByVal stTransaction As SqlTransaction) As DataRow
    'Returns the first DataRow based on the query's criteria
    GetDataRow = Nothing

    ' GetDataRow starts as Nothing, so when the table is empty the code falls through to End
    ' Function and returns Nothing. Callers must test the result before using it.
    Try
      ' There is no WHERE and no ORDER BY, so the whole table is read and only its first row is
      ' kept. Without ORDER BY, SQL Server does not guarantee which row comes first.
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      ' The command is bound to stTransaction, which must belong to scConnection. Nothing is
      ' accepted only when the connection has no local transaction pending. When a transaction is
      ' passed, the connection is already open and Fill leaves it open.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdAdapter As New SqlDataAdapter(scCommand)
          Using dtTable As New DataTable("eaAssetType")
            ' Fill loads every returned row into memory before the first one is picked.
            sdAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              ' The returned row still holds its values after the Using block ends, and they can
              ' be read by the column names in the SELECT list.
              Return dtTable.Rows(0)
            End If
          End Using
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' A call whose third argument is a Long binds to the key overload further down, not to this one,
  ''' because a Long has no conversion to SqlParameter.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                    ByVal stTransaction As SqlTransaction, _
                                    ByVal ParamArray aspParams() As SqlParameter) As DataRow
    'Returns the first DataRow based on the query's criteria
    GetDataRow = Nothing

    ' As in the parameterless overload, the result stays Nothing when no row matches.
    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        ' A name without the leading '@' stops the method before any query runs, and the resulting
        ' exception is wrapped again by the catch below.
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' Equality only, whatever the value type. Use GetDataRowLike for pattern matching.
          lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
        End If
      Next

      ' With no parameters this overload behaves like GetDataRow(scConnection, stTransaction) and
      ' returns the first row of the whole table.
      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          Using dtTable As New DataTable("eaAssetType")
            sdAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              ' When several rows match, only the first one Fill returns is kept. The others are
              ' dropped without any error or signal.
              Return dtTable.Rows(0)
            End If
          End Using
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function


  ''' <summary>
  ''' Combines the LIKE rule of GetRecordLike with the first-row return of GetDataRow. A pattern
  ''' such as "A%" may match many rows, but only one is returned.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                   ByVal stTransaction As SqlTransaction, _
                                   ByVal ParamArray aspParams() As SqlParameter) As DataRow
    'Returns the first DataRow based on the query's criteria
    GetDataRowLike = Nothing

    ' The result stays Nothing when nothing matches the criteria.
    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' The choice depends on the runtime type of Value. A String gives LIKE, and any other
          ' value, including Nothing, gives =.
          If TypeOf sp.Value Is String Then
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
          Else
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
          End If
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      ' This runs inside the caller's transaction, so matches include rows that the transaction
      ' has changed but not yet committed.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          Using dtTable As New DataTable("eaAssetType")
            sdAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              ' Only the first matching row is returned, and which one that is depends on the
              ' order in which SQL Server returns the rows.
              Return dtTable.Rows(0)
            End If
          End Using
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function


  ''' <summary>
  ''' A key lookup inside the caller's transaction. It sees that transaction's uncommitted changes
  ''' to the row, which GetRecord cannot do on a connection with a transaction pending.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                    ByVal stTransaction As SqlTransaction, _
                                    ByVal lngAssetTypeID As Long) As DataRow
    'Returns the DataRow of the current instance
    GetDataRow = Nothing

    ' The result stays Nothing for an ID that matches no row.
    Try
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The Long is sent as a bigint through AddWithValue, the same as in the DataSet key
        ' lookups.
        scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          Using dtTable As New DataTable("eaAssetType")
            sdAdapter.Fill(dtTable)
            If dtTable.Rows.Count > 0 Then
              ' Returns the first row from Fill, which is the row with the given AssetTypeID when
              ' one exists.
              Return dtTable.Rows(0)
            End If
          End Using
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  'GET DataTable Functions
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      ' Reads the whole table, with no filter and no order, inside the caller's transaction.
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdAdapter As New SqlDataAdapter(scCommand)
          ' The table is created with the name eaAssetType before Fill runs. An empty source table
          ' gives a DataTable with zero rows, not Nothing.
          GetDataTable = New DataTable("eaAssetType")
          ' If Fill fails, the exception passes through the catches below and no table is
          ' returned.
          sdAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                      ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      ' The sort text is checked before the SQL is built. A null strOrderBy makes Regex.IsMatch
      ' throw ArgumentNullException, which ends up wrapped like any other failure, so pass an
      ' empty string when no sort is wanted. Sorting by a column that is not in the table passes
      ' this check and fails on the server instead.
      If Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

      ' ORDER BY follows FROM directly here because this overload has no WHERE clause. For
      ' example, "AssetTypeName" gives "... FROM [eaAssetType] ORDER BY AssetTypeName".
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]" & _
                             If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New DataTable("eaAssetType")
          ' Rows arrive in the requested order and the DataTable keeps that order. With no sort
          ' text, the order is up to the server.
          sdAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' This is the equality-only criteria read returned as a DataTable. With no parameters it matches
  ''' the parameterless GetDataTable.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' Example: @AssetCategoryID = 3 gives "[AssetCategoryID] = @AssetCategoryID", and every
          ' row in that category is returned.
          lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        ' The command keeps the caller's parameter objects, so the placeholder names in the SQL
        ' text and the parameter names always agree.
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New DataTable("eaAssetType")
          ' Returns every matching row. A filter that matches nothing gives an empty, named table.
          sdAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality criteria plus a validated sort. The WHERE clause is built first because ORDER BY must
  ''' follow it in the SQL.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                        ByVal scConnection As SqlConnection, _
                                        ByVal stTransaction As SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      ' The sort text is checked only after the WHERE clause is built, but still before any
      ' command exists, so rejected sort text never reaches the server. The same null rule as in
      ' the parameterless GetDataTableSort applies.
      If Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
      ' Example: "AssetTypeName DESC" with @CompanyID gives "... WHERE [CompanyID] = @CompanyID
      ' ORDER BY AssetTypeName DESC". Whitespace-only text adds nothing.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy


      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTableSort = New DataTable("eaAssetType")
          sdAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns every row that matches the criteria, using LIKE for string values and = for all other
  ''' values, joined with AND.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          ' Mixed criteria are allowed. For example, @AssetTypeName = "%Cart%" with @CompanyID = 7
          ' gives "[AssetTypeName] LIKE @AssetTypeName AND [CompanyID] = @CompanyID".
          If TypeOf sp.Value Is String Then
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
          Else
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
          End If
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLike = New DataTable("eaAssetType")
          ' Zero matches give an empty table named eaAssetType.
          sdAdapter.Fill(GetDataTableLike)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' Combines the LIKE and equality criteria of GetDataTableLike with the validated ORDER BY of
  ''' GetDataTableSort, in that order in the SQL text.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal stTransaction As SqlTransaction, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataTable
    'Returns a DataTable based on the query's criteria

    Try
      Dim lstrCriteria As New List(Of String)
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType]"

      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        Else
          If TypeOf sp.Value Is String Then
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
          Else
            lstrCriteria.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
          End If
        End If
      Next

      If lstrCriteria.Count > 0 Then
        strSQL &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
      End If

      ' Checked after the criteria are built and before the command exists. An invalid sort or a
      ' null sort therefore fails without running any query.
      If Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ArgumentException("Invalid sort expression: " & strOrderBy)
      ' Example: "[AssetTypeName]" with @AssetTypeModel = "X%" gives "... WHERE [AssetTypeModel]
      ' LIKE @AssetTypeModel ORDER BY [AssetTypeName]".
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTableLikeSort = New DataTable("eaAssetType")
          sdAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

  ''' <summary>
  ''' A key lookup inside the caller's transaction that returns a DataTable instead of a single row.
  ''' An unknown ID gives a table with zero rows rather than Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal lngAssetTypeID As Long) As DataTable
    'Returns a DataTable of the current instance

    Try
      Dim strSQL As String = "SELECT " & _
                             "[AssetTypeID], " & _
                             "[AssetTypeName], " & _
                             "[AssetTypeDescription], " & _
                             "[AssetTypeModel], " & _
                             "[AssetTypeLength], " & _
                             "[AssetTypeWidth], " & _
                             "[AssetTypeHeight], " & _
                             "[AssetTypeWeight], " & _
                             "[AssetTypeCheckoutLength], " & _
                             "[AssetCategoryID], " & _
                             "[AssetManufacturerID], " & _
                             "[CompanyID], " & _
                             "[AssetTypeIsActive] " & _
                             "FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"

      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        ' Same bigint key parameter as the other key lookups, so the text and the parameter name
        ' must stay "@AssetTypeID".
        scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

        Using sdAdapter As New SqlDataAdapter(scCommand)
          GetDataTable = New DataTable("eaAssetType")
          ' Fill adds every row that matches the key to the named table.
          sdAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch Ex As System.Threading.ThreadAbortException
      Throw
    Catch Ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & Ex.Message, Ex)
    End Try
  End Function

#End Region

End Class
