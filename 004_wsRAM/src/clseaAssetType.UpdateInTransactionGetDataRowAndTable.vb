' Shared data-access routines for the eaAssetType table: updates of one row by AssetTypeID, and
' reads that return either the first matching row or a whole DataTable. The update overloads run
' on a connection the caller supplies, optionally inside the caller's transaction, and never open
' or close it. Every read opens and closes its own connection from gConnectionString. Filtered
' reads and partial updates turn each SqlParameter name, minus its "@", into a column name. Sorted
' reads pass their ORDER BY text through CheckedOrderBy first. Failures come back as
' ApplicationException naming the routine, with the original error as InnerException, except
' thread aborts.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clseaAssetType

#Region "Update"

  ''' <summary>
  ''' Updates only the columns named by aspParams on the row with lngAssetTypeID. scConnection must
  ''' already be open, and the caller keeps ownership of it. At least one parameter is needed: with
  ''' none the SET list is empty, the server rejects the statement, and the error comes back
  ''' wrapped.
  ''' </summary>
  Friend Shared Overloads Sub Update(scConnection As SqlConnection, lngAssetTypeID As Long, ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim asUpdateList As New List(Of String)

    Try
      ' Build Update List
      For Each spParam In aspParams
        ' This exception is raised inside the Try, so the general Catch below wraps it again, and
        ' the caller sees "clseaAssetType.Update: Error updating record in table "eaAssetType":
        ' Parameter name missing leading '@'...".
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The column name is the parameter name without its leading "@", so a parameter
        ' "@AssetTypeName" yields "[AssetTypeName] = @AssetTypeName". Each parameter name must
        ' therefore match a column of eaAssetType.
        asUpdateList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      ' Two parameters @AssetTypeName and @AssetTypeIsActive give "UPDATE [eaAssetType] SET
      ' [AssetTypeName] = @AssetTypeName, [AssetTypeIsActive] = @AssetTypeIsActive WHERE
      ' [AssetTypeID] = @AssetTypeID".
      strSQL = "UPDATE [eaAssetType] SET " & String.Join(", ", asUpdateList.ToArray) & " WHERE [AssetTypeID] = @AssetTypeID"

      Using scCommand As New SqlCommand(strSQL, scConnection)
        'Add the params
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        ' The caller's own SqlParameter objects are attached to this command, so their names and
        ' values reach the server unchanged. Passing "@AssetTypeID" among them as well duplicates
        ' the key parameter that is already added above.
        scCommand.Parameters.AddRange(aspParams)
        ' The affected-row count is discarded, so an ID that matches no row completes without
        ' error and changes nothing.
        scCommand.ExecuteNonQuery()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Rethrown unchanged so that the general Catch below does not wrap a thread abort in an
      ' ApplicationException.
      Throw

    Catch ex As Exception
      ' Every other failure, from SQL errors to the name check above, is wrapped with the routine
      ' name, and the original exception is kept as InnerException.
      Throw New ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Overwrites all twelve data columns of the row with lngAssetTypeID in a single statement, as
  ''' part of stTransaction. Callers must pass current values even for fields they do not mean to
  ''' change. The connection must be open, and stTransaction must belong to it or be Nothing.
  ''' </summary>
  Friend Shared Overloads Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngAssetTypeID As Long, _
                           strAssetTypeName As String, strAssetTypeDescription As String, strAssetTypeModel As String, _
                           intAssetTypeLength As Integer, intAssetTypeWidth As Integer, intAssetTypeHeight As Integer, _
                           intAssetTypeWeight As Integer, intAssetTypeCheckoutLength As Integer, _
                           lngAssetCategoryID As Long, intAssetManufacturerID As Integer, _
                           lngCompanyID As Long, blnAssetTypeIsActive As Boolean)
    Dim strSQL As String

    Try
      ' Every parameter named in this text is added below with an explicit SqlDbType. Adding a
      ' column means adding it both here and in the parameter list.
      strSQL = "UPDATE [eaAssetType] SET [AssetTypeName] = @AssetTypeName, [AssetTypeDescription] = @AssetTypeDescription, [AssetTypeModel] = @AssetTypeModel, [AssetTypeLength] = @AssetTypeLength, [AssetTypeWidth] = @AssetTypeWidth, [AssetTypeHeight] = @AssetTypeHeight, [AssetTypeWeight] = @AssetTypeWeight, [AssetTypeCheckoutLength] = @AssetTypeCheckoutLength, [AssetCategoryID] = @AssetCategoryID, [AssetManufacturerID] = @AssetManufacturerID, [CompanyID] = @CompanyID, [AssetTypeIsActive] = @AssetTypeIsActive WHERE [AssetTypeID] = @AssetTypeID"

      ' Passing stTransaction enlists the command in the caller's transaction. Commit or rollback
      ' stays with the caller, so this update is undone if the caller rolls back.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the params
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive
        ' As in the other overloads, a missing ID changes no row and raises no error.
        scCommand.ExecuteNonQuery()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Same partial update as the first overload, but run inside stTransaction. The column list comes
  ''' from the parameter names, and at least one parameter is required.
  ''' </summary>
  Friend Shared Overloads Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngAssetTypeID As Long, ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim asUpdateList As New List(Of String)

    Try
      ' Build Update List
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        asUpdateList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next
      strSQL = "UPDATE [eaAssetType] SET " & String.Join(", ", asUpdateList.ToArray) & " WHERE [AssetTypeID] = @AssetTypeID"

      ' The command joins the caller's transaction. Everything else matches the overload without a
      ' transaction.
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        'Add the params
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        scCommand.Parameters.AddRange(aspParams)
        scCommand.ExecuteNonQuery()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & ex.Message, ex)
    End Try
  End Sub

#End Region

#Region "GetDataRow"

  ''' <summary>
  ''' Returns the first row of the whole table, or Nothing when the table is empty. There is no
  ''' ORDER BY, so which row comes first is up to the server.
  ''' </summary>
  Friend Shared Function GetDataRow() As DataRow
    Dim drMy As DataRow = Nothing
    Dim strSQL As String

    Try
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      ' Each read uses a fresh connection that is closed before returning. The returned DataRow
      ' stays usable after the connection is gone because Fill has already copied the data into
      ' memory.
      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using daMy As New SqlDataAdapter(scCommand)
            Using dtMy As New DataTable("eaAssetType")
              daMy.Fill(dtMy)
              ' An empty result leaves drMy as Nothing, so callers must test for Nothing rather
              ' than catch an error.
              If dtMy.Rows.Count > 0 Then
                drMy = dtMy.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return drMy
  End Function

  ''' <summary>
  ''' Returns the first row that matches every parameter by equality, or Nothing. With no
  ''' parameters, no WHERE is added and this behaves like the parameterless overload.
  ''' </summary>
  Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
    Dim drMy As DataRow = Nothing
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Trim strips "@" from both ends of the name. @CompanyID = 5 with @AssetTypeIsActive =
        ' True gives "WHERE [CompanyID] = @CompanyID AND [AssetTypeIsActive] =
        ' @AssetTypeIsActive", because the conditions are joined with AND.
        asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          ' The WHERE text refers to these parameters by name, so they must be added before Fill
          ' executes the command.
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            Using dtMy As New DataTable("eaAssetType")
              daMy.Fill(dtMy)
              If dtMy.Rows.Count > 0 Then
                drMy = dtMy.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return drMy
  End Function

  ''' <summary>
  ''' Like GetDataRow with parameters, except that string-valued parameters are compared with LIKE.
  ''' Only the first matching row is returned, or Nothing when none matches.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
    Dim drMy As DataRow = Nothing
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The test uses the value's runtime type. @AssetTypeName = "Drill%" becomes
        ' "[AssetTypeName] LIKE @AssetTypeName" and matches names starting with "Drill", while a
        ' Long value still uses "=". Wildcards must be in the value itself, so a string without %
        ' or _ matches only exactly.
        If TypeOf spParam.Value Is String Then
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            Using dtMy As New DataTable("eaAssetType")
              daMy.Fill(dtMy)
              If dtMy.Rows.Count > 0 Then
                drMy = dtMy.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return drMy
  End Function

  ''' <summary>
  ''' Looks up one row by its key. Returns Nothing when no row has that AssetTypeID.
  ''' </summary>
  Friend Shared Function GetDataRow(lngAssetTypeID As Long) As DataRow
    Dim drMy As DataRow = Nothing
    Dim strSQL As String

    Try
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        ' AddWithValue infers BigInt from the Long argument, matching the explicit type used in
        ' the update overloads.
        Using scCommand As New SqlCommand(strSQL, scConnection)
          'Add the filter param
          scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

          Using daMy As New SqlDataAdapter(scCommand)
            Using dtMy As New DataTable("eaAssetType")
              daMy.Fill(dtMy)
              If dtMy.Rows.Count > 0 Then
                drMy = dtMy.Rows(0)
              End If
            End Using
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataRow: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return drMy
  End Function

#End Region

#Region "GetDataTable"

  ''' <summary>
  ''' Returns every row of eaAssetType, in server order. With no rows the table is empty but never
  ''' Nothing, because it is created before Fill runs.
  ''' </summary>
  Friend Shared Function GetDataTable() As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            ' Fill also builds the table's columns from the result schema, so callers can read
            ' columns by name even when no rows come back.
            daMy.Fill(dtMy)
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ''' <summary>
  ''' strOrderBy names the sort columns. Nothing and "" leave the rows in no particular order.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      ' CheckedOrderBy runs before any connection opens. A rejected sort text such as
      ' "AssetTypeName;" throws inside this Try and reaches the caller wrapped as
      ' "clseaAssetType.GetDataTable: Error retrieving data...: Invalid ORDER BY clause:
      ' AssetTypeName;".
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] ORDER BY " & CheckedOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            daMy.Fill(dtMy)
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ''' <summary>
  ''' Returns all rows that equal every parameter, as a table. With no parameters it returns the
  ''' whole table, and with no match it returns an empty table.
  ''' </summary>
  Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Each parameter adds one equality test, and the tests are combined with AND, so adding
        ' parameters can only narrow the result.
        asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            daMy.Fill(dtMy)
          End Using

        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ''' <summary>
  ''' Combines the equality filter of GetDataTable with the vetted sort of GetDataTableSort. With no
  ''' parameters and an empty strOrderBy, the result is the whole table in no defined order.
  ''' </summary>
  Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The name check and the WHERE text are built for every parameter before CheckedOrderBy
        ' runs. A bad parameter name therefore fails first, even when the sort text is also
        ' invalid.
        asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      'Append ORDER BY
      strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

      ' At this point the text reads SELECT ... WHERE ... ORDER BY ..., the clause order that SQL
      ' requires. The ORDER BY had to be appended after the WHERE list was joined.
      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            daMy.Fill(dtMy)
          End Using

        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ''' <summary>
  ''' Returns all rows matching the parameters, with LIKE for string values and "=" for all others.
  ''' The result is an empty table rather than Nothing when no row matches.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' A string parameter with value "%Lift%" matches any text containing "Lift". An integer
        ' parameter such as @AssetManufacturerID = 3 still needs an exact match.
        If TypeOf spParam.Value Is String Then
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            daMy.Fill(dtMy)
          End Using

        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      Dim asWhereList As New List(Of String)

      'Build SQL String
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType]"

      'Add Parameters
      For Each spParam In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Only the runtime type of Value decides between LIKE and "=". A numeric value passed as a
        ' string therefore becomes a LIKE comparison.
        If TypeOf spParam.Value Is String Then
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
        Else
          asWhereList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
        End If
      Next

      'Append WHERE clauses
      If asWhereList.Count > 0 Then strSQL &= " WHERE " & Join(asWhereList.ToArray, " AND ")

      'Append ORDER BY
      strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          scCommand.Parameters.AddRange(aspParams)

          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            daMy.Fill(dtMy)
          End Using

        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ''' <summary>
  ''' Returns a table holding the row with lngAssetTypeID, or an empty table when none has it. This
  ''' suits callers that bind to a table rather than a single row.
  ''' </summary>
  Friend Shared Function GetDataTable(lngAssetTypeID As Long) As DataTable
    Dim dtMy As DataTable
    Dim strSQL As String

    Try
      strSQL = "SELECT [AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive] FROM [eaAssetType] WHERE [AssetTypeID] = @AssetTypeID"

      Using scConnection As New SqlConnection(gConnectionString)
        scConnection.Open()

        Using scCommand As New SqlCommand(strSQL, scConnection)
          'Add the filter param
          scCommand.Parameters.AddWithValue("@AssetTypeID", lngAssetTypeID)

          Using daMy As New SqlDataAdapter(scCommand)
            dtMy = New DataTable("eaAssetType")
            ' The table is filled directly from the command, so its columns follow the SELECT list
            ' above in the same order.
            daMy.Fill(dtMy)
          End Using
        End Using

        scConnection.Close()
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw

    Catch ex As Exception
      Throw New ApplicationException("clseaAssetType.GetDataTable: Error retrieving data from table ""eaAssetType"": " & ex.Message, ex)
    End Try

    Return dtMy
  End Function

  ' Allows only column names, brackets, dots, commas and whitespace in an ORDER BY clause
  Private Shared Function CheckedOrderBy(strOrderBy As String) As String
    ' Only a comma-separated list of column names, each with an optional ASC or DESC, passes, so
    ' "AssetTypeName DESC, [AssetTypeID]" does. Quotes, semicolons, hyphens, parentheses and
    ' further words fail. Nothing and blank text come back
    ' as a constant sort, so ORDER BY always has an expression.
    If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
    ' Bracketed names may contain letters, digits, underscores and spaces, and dotted parts are
    ' allowed. "dbo.[Asset Type] ASC" therefore passes, while "AssetTypeName DESC NULLS" fails on
    ' the extra word.
    If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
    ' Text that passes is returned as given, surrounding whitespace included, and is appended
    ' directly after "ORDER BY ".
    Return strOrderBy
  End Function

#End Region

End Class
