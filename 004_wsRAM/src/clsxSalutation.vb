' Reads and writes the xSalutation table, whose rows hold a SalutationID and a SalutationName,
' through Shared methods that each build one SQL statement, bind its values as parameters and run
' it. Most operations come in three forms: one opens and closes its own connection from
' gConnectionString, one runs on a connection the caller supplies and leaves that connection's
' lifetime to the caller, and one also enlists its commands in the caller's transaction. Filter
' overloads turn each SqlParameter's name into a column test, the Like variants use LIKE for
' string values, and all sort text passes through CheckOrderBy before it is appended to the SQL.
' Two lookup methods filter an already loaded DataTable in memory instead of querying, and
' failures come back as ApplicationException naming the method, with most methods first letting
' ThreadAbortException pass unchanged.
Imports System.Data.SqlClient

''' <summary>
''' Has only Shared members and keeps no state between calls, so each call is independent and
''' callers use it through the class name.
''' </summary>
Friend NotInheritable Class clsxSalutation
#Region "Insert"
  Friend Shared Function Insert(ByVal strSalutationName As String) As Long
    Try
      Const strSQL As String = "INSERT INTO [xSalutation] " & _
       "([SalutationName]) " & _
       "VALUES (@SalutationName)"

      ' A fresh connection per call; the Using block disposes it even when the insert or the
      ' identity query throws.
      Using SQLConnection As New SqlConnection(gConnectionString)
        ' Opened explicitly because ExecuteNonQuery, unlike a data adapter, does not open a closed
        ' connection by itself.
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' NVarChar is declared without a size, so the provider sizes the parameter from the
          ' string; a Nothing name leaves the parameter without a value and the server reports it
          ' as not supplied instead of storing NULL.
          SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName
          ' The affected-row count is not checked; a failed insert throws instead, so the identity
          ' query below only runs after a row went in.
          SQLCommand.ExecuteNonQuery()
        End Using

        ' A second command on the same still-open connection; it needs no parameters because
        ' @@Identity is a server-side session value.
        Using SQLCommand As New SqlCommand("SELECT @@Identity", SQLConnection)
          ' ExecuteScalar returns the identity as an Object holding a decimal; assigning it to the
          ' Long function result converts it, so a server value of 42 comes back as 42.
          Insert = SQLCommand.ExecuteScalar
        End Using

        ' Close returns the connection before End Using disposes it; the identity has already been
        ' read, so nothing on this session is needed afterwards.
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Every other failure, such as a failed Open or a constraint violation, is wrapped with the
      ' method and table name, and the original exception stays available as InnerException.
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Inserts a row with a caller-chosen SalutationID and returns nothing. The statement turns
  ''' IDENTITY_INSERT on for the table around the insert.
  ''' </summary>
  Friend Shared Sub Insert(ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      ' IDENTITY_INSERT is a per-session setting, so switching it on, inserting and switching it
      ' off in one batch on one connection keeps the explicit ID from reaching any other
      ' statement. Example: Insert(7, name) stores a row whose SalutationID is 7 instead of the
      ' next generated value.
      Const strSQL As String = "SET IDENTITY_INSERT [xSalutation] ON; INSERT INTO [xSalutation] " & _
       "([SalutationID], [SalutationName]) " & _
       "VALUES (@SalutationID, @SalutationName); SET IDENTITY_INSERT [xSalutation] OFF"

      Using SQLConnection As New SqlConnection(gConnectionString)
        ' The whole three-statement batch runs on this one connection, which is what keeps the ON
        ' and OFF switches in the same session as the insert.
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
          SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

          ' One ExecuteNonQuery sends the batch; nothing is returned because the caller already
          ' chose the ID.
          SQLCommand.ExecuteNonQuery()
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Same as the first Insert but on the caller's connection, which must already be open because
  ''' ExecuteNonQuery does not open it. If a local transaction is pending on that connection, use
  ''' the transaction overload instead, because SqlClient refuses commands on it that do not carry
  ''' the pending transaction.
  ''' </summary>
  Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strSalutationName As String) As Long
    Try
      Const strSQL As String = "INSERT INTO [xSalutation] " & _
       "([SalutationName]) " & _
       "VALUES (@SalutationName)"

      ' scConnection is used as given, with no Open and no Close, so its lifetime stays entirely
      ' with the caller.
      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName
        SQLCommand.ExecuteNonQuery()
      End Using

      ' Runs on the same scConnection as the insert just above, so the session and therefore the
      ' @@Identity value are the ones that insert produced.
      Using SQLCommand As New SqlCommand("SELECT @@Identity", scConnection)
        Insert = SQLCommand.ExecuteScalar
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Inserts with an explicit SalutationID on the caller's connection. Unlike the own-connection
  ''' overload, this statement does not switch IDENTITY_INSERT, so the caller must already have
  ''' turned it on for the table in the same session, or the server rejects the explicit ID.
  ''' </summary>
  Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      Const strSQL As String = "INSERT INTO [xSalutation] " & _
       "([SalutationID], [SalutationName]) " & _
       "VALUES (@SalutationID, @SalutationName)"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        ' The ID is sent as BigInt from the Long argument, matching how the other ID parameters in
        ' this class are typed.
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strSalutationName As String) As Long
    Try
      Const strSQL As String = "INSERT INTO [xSalutation] " & _
       "([SalutationName]) " & _
       "VALUES (@SalutationName)"

      ' Passing stTransaction to the constructor is what enlists the command; SqlClient rejects a
      ' transaction that belongs to a different connection than scConnection.
      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName
        SQLCommand.ExecuteNonQuery()
      End Using

      ' The identity query must carry the same transaction as well; a command without it would be
      ' refused on a connection that has a pending local transaction.
      Using SQLCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
        Insert = SQLCommand.ExecuteScalar
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Explicit-ID insert inside the caller's transaction; as with the other caller-connection form,
  ''' IDENTITY_INSERT must already be on for the table in that session, and the row is kept or
  ''' undone with stTransaction.
  ''' </summary>
  Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      Const strSQL As String = "INSERT INTO [xSalutation] " & _
       "([SalutationID], [SalutationName]) " & _
       "VALUES (@SalutationID, @SalutationName)"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Insert: Error inserting record to table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

#End Region

#Region "Update"
  ''' <summary>
  ''' Renames one row, matched by SalutationID, on its own connection. The affected-row count from
  ''' ExecuteNonQuery is discarded, so an ID that matches no row leaves the table unchanged and
  ''' raises no error.
  ''' </summary>
  Friend Shared Sub Update(ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      Const strSQL As String = "UPDATE [xSalutation] SET " & _
       "[SalutationName] = @SalutationName " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' Both parameters are typed explicitly, so the WHERE comparison receives a BigInt and
          ' the new name an NVarChar whatever the argument values are.
          SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
          SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName
          SQLCommand.ExecuteNonQuery()
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' The message names Update so a wrapped failure can be told apart from one raised by Insert
      ' or a read method on the same table.
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  Friend Shared Sub Update(ByVal lngSalutationID As Long, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim lstSQL As New List(Of String)

    Try
      ' The SQL text is built before any connection is opened, so a malformed parameter name fails
      ' without touching the database.
      For Each spParam As SqlParameter In aspParams
        ' The '@' prefix is required because the same name serves both as the placeholder and,
        ' with the prefix removed, as the column name; a name lacking it is rejected before any
        ' SQL is built.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' TrimStart removes only leading '@' characters and the bracketed remainder becomes the
        ' column; the value itself never enters the SQL text, only the placeholder does.
        lstSQL.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
      Next

      ' With no parameters the SET list is empty, so the statement is not valid SQL and the
      ' server's error comes back wrapped in ApplicationException.
      strSQL = "UPDATE [xSalutation] SET " & String.Join(", ", lstSQL.ToArray) & " " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' The key parameter is added first and the caller's parameters after it; together they
          ' must cover every placeholder written into the SQL text above.
          SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
          ' AddRange attaches the caller's SqlParameter objects themselves, so their SqlDbType,
          ' size and value are whatever the caller set when building them.
          SQLCommand.Parameters.AddRange(aspParams)
          SQLCommand.ExecuteNonQuery()
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Caller-connection rename: the connection must be open and free of a pending local transaction,
  ''' and it stays open afterwards. A missing ID updates zero rows without error.
  ''' </summary>
  Public Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      Const strSQL As String = "UPDATE [xSalutation] SET " & _
       "[SalutationName] = @SalutationName " & _
       "WHERE [SalutationID] = @SalutationID"

      ' No connection handling here; the command simply borrows scConnection for one statement.
      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Column-list update on the caller's connection; the SET clause is built exactly as in the
  ''' own-connection form, so the same '@' rule and the same failure on an empty list apply.
  ''' </summary>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim lstSQL As New List(Of String)

    Try
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Example: a parameter named @SalutationName yields the SET item [SalutationName] =
        ' @SalutationName; several parameters are joined with commas below.
        lstSQL.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
      Next

      strSQL = "UPDATE [xSalutation] SET " & String.Join(", ", lstSQL.ToArray) & " " & _
       "WHERE [SalutationID] = @SalutationID"

      ' The caller's connection must be open here, since ExecuteNonQuery does not open it.
      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.AddRange(aspParams)
        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Rename inside the caller's transaction, so the change is kept or undone together with
  ''' stTransaction.
  ''' </summary>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long, ByVal strSalutationName As String)
    Try
      Const strSQL As String = "UPDATE [xSalutation] SET " & _
       "[SalutationName] = @SalutationName " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.Add("@SalutationName", SqlDbType.NVarChar).Value = strSalutationName

        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Column-list update inside the caller's transaction; each caller parameter becomes one SET item
  ''' as in the other forms, and the command is enlisted through stTransaction.
  ''' </summary>
  Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim lstSQL As New List(Of String)

    Try
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
      Next

      ' Only the placeholders enter the statement text; the WHERE clause always targets the single
      ' key passed as lngSalutationID.
      strSQL = "UPDATE [xSalutation] SET " & String.Join(", ", lstSQL.ToArray) & " " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
        SQLCommand.Parameters.AddRange(aspParams)
        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Update: Error updating record in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

#End Region


#Region "Get Data Row"

  ''' <summary>
  ''' Returns the first row of an unfiltered, unsorted read of the whole table, or Nothing when the
  ''' table is empty. With no ORDER BY, which row comes first is up to the server, and every row is
  ''' fetched into memory even though only one is returned.
  ''' </summary>
  Friend Shared Function GetDataRow() As DataRow
    ' Nothing is set up front because it is the result for an empty table; the later assignment
    ' only happens when a row exists.
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            Using DataTable As New DataTable("xSalutation")
              ' Fill runs the SELECT and loads all rows, creating the two columns from the result
              ' schema.
              SQLAdapter.Fill(DataTable)

              ' Rows(0) is the first row Fill loaded; the remaining rows are dropped with the
              ' table.
              If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
            End Using
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns the first row matching every parameter as an equality test joined with AND, or Nothing
  ''' when none match. With no parameters there is no WHERE clause and the call behaves like the
  ''' parameterless GetDataRow.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRow = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Trim removes '@' from both ends of the name, so the column for @SalutationName is
        ' [SalutationName]; the value stays in the parameter and never enters the SQL text.
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' Join is the Visual Basic string function; with two parameters the clause reads WHERE
      ' [SalutationID] = @SalutationID AND [SalutationName] = @SalutationName.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' The parameters are bound only after the SQL text is complete; their names are the same
          ' strings that were written into it as placeholders.
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            Using DataTable As New DataTable("xSalutation")
              SQLAdapter.Fill(DataTable)

              ' When several rows match, only the first one loaded is returned and the order is
              ' not defined by the query.
              If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
            End Using
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRowLike = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The choice follows the runtime type of Value, not the parameter's SqlDbType; no
        ' wildcards are added here, so a string without % or _ behaves like an exact match.
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Conditions are joined with AND, so a row must satisfy every LIKE and every equality to be
      ' returned.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            Using DataTable As New DataTable("xSalutation")
              SQLAdapter.Fill(DataTable)

              If DataTable.Rows.Count > 0 Then GetDataRowLike = DataTable.Rows(0)
            End Using
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns the row with the given SalutationID, or Nothing when no row has it.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal lngSalutationID As Long) As DataRow
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' AddWithValue infers the SQL type from the Long argument, which maps to BigInt.
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            Using DataTable As New DataTable("xSalutation")
              SQLAdapter.Fill(DataTable)

              ' An unknown ID fills no rows, so the Nothing set at the top is what the caller
              ' receives.
              If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
            End Using
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region


#Region "Get Data Table"

  ''' <summary>
  ''' Returns every row of the table in a new DataTable named xSalutation, in no guaranteed order;
  ''' an empty table still yields the two columns with no rows.
  ''' </summary>
  Friend Shared Function GetDataTable() As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            ' The DataTable is created as the function result and is not disposed here, so the
            ' caller owns it and its rows.
            GetDataTable = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTable)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Whole-table read sorted by strOrderBy. The sort text is concatenated into the SQL, so it goes
  ''' through CheckOrderBy first; a blank sort gives ORDER BY (SELECT NULL), which leaves the order
  ''' unspecified.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
    Try
      ' CheckOrderBy throws for rejected sort text before a connection is opened, and the catch
      ' below wraps that exception like any other.
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTableSort = New DataTable("xSalutation")
            ' Fill keeps the row order the server returned, so the DataTable rows follow the
            ' requested sort.
            SQLAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns all rows matching every parameter by equality, AND-ed together, in a new DataTable; no
  ''' parameters returns the whole table.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Each parameter adds one [column] = @name test; a name without '@' has already been
        ' rejected on the line above.
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' The WHERE keyword is added only when at least one condition exists, so an empty ParamArray
      ' leaves the plain SELECT.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' The caller's parameter objects are bound as they are, so their types decide how the
          ' server compares the values.
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTable = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTable)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Filtered read with a caller sort; strOrderBy comes first in the signature because the filters
  ''' use the ParamArray, which Visual Basic requires to be the last parameter.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' The WHERE clause has to precede ORDER BY in the statement, which is why the filter text is
      ' appended before the sort.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      ' The checked sort is appended last; a parameter with a bad name has already thrown by now,
      ' so that error is reported before any sort problem.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTableSort = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns every row matching the parameters, with LIKE for String values and = for others, in a
  ''' new DataTable the caller owns.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Example: @SalutationName = "%s" gives a LIKE test on names ending in s, while
        ' @SalutationID = 3L gives [SalutationID] = @SalutationID.
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' With no parameters the statement stays unfiltered and the whole table comes back.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTableLike = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTableLike)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      ' The sort goes after the WHERE clause; a blank strOrderBy becomes the constant (SELECT
      ' NULL) and leaves the filtered order unspecified.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTableLikeSort = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTableLikeSort)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns a DataTable holding the rows with the given ID; unlike GetDataRow, a missing ID gives
  ''' an empty table rather than Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          ' The ID is bound by AddWithValue, so its SQL type comes from the Long argument.
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTable = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTable)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' ID lookup with a sort. The constant already ends in ORDER BY and the checked sort is
  ''' concatenated when the command is built, which works because CheckOrderBy never returns empty
  ''' text.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID ORDER BY "

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        ' The sort is checked here, inside the Using block, so a rejected sort is raised after the
        ' connection has been opened and is closed again by End Using.
        Using SQLCommand As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), SQLConnection)
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataTableSort = New DataTable("xSalutation")
            SQLAdapter.Fill(GetDataTableSort)
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "GetDataSet"
  ''' <summary>
  ''' Returns the whole table inside a new DataSet; Fill with the name xSalutation creates a
  ''' DataTable by that name, so callers read it as Tables("xSalutation").
  ''' </summary>
  Friend Shared Function GetDataSet() As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSet = New DataSet
            ' The table name passed to Fill decides the name under which the rows appear in the
            ' DataSet; an empty table still gets its columns.
            SQLAdapter.Fill(GetDataSet, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' DataSet form of the sorted whole-table read; the sort is checked before the connection opens.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
    Try
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSetSort = New DataSet
            ' The caller owns the returned DataSet; nothing here keeps a reference to it.
            SQLAdapter.Fill(GetDataSetSort, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' With parameters the text becomes, for example, SELECT ... FROM [xSalutation] WHERE
      ' [SalutationName] = @SalutationName.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSet = New DataSet
            SQLAdapter.Fill(GetDataSet, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Filtered and sorted DataSet read; the WHERE text is built first and the checked ORDER BY
  ''' appended last.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      ' CheckOrderBy runs only after the filter loop, so a parameter-name error is reported before
      ' a sort error.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSetSort = New DataSet
            SQLAdapter.Fill(GetDataSetSort, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' DataSet form of the LIKE filter; only String values get LIKE, and any wildcards must already
  ''' be in those values.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' A string held by the parameter is compared with LIKE even if it has no wildcard, in
        ' which case only the exact text matches.
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSetLike = New DataSet
            SQLAdapter.Fill(GetDataSetLike, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE filter plus sort into a new DataSet; the filters are validated before the sort text, so a
  ''' bad parameter name is reported before a bad sort.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      ' The sort is appended to whatever the filter step produced, with or without a WHERE clause.
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSetLikeSort = New DataSet
            SQLAdapter.Fill(GetDataSetLikeSort, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Returns a DataSet whose xSalutation table holds the rows with the given ID, or none when the
  ''' ID is unknown.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSet = New DataSet
            ' Fill names the table xSalutation even when no row is found, so the caller can always
            ' look it up by that name.
            SQLAdapter.Fill(GetDataSet, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' ID lookup into a DataSet with the checked sort appended to a constant that already ends in
  ''' ORDER BY.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID ORDER BY "

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        ' The SQL text is completed when the command is constructed; a rejected sort throws at
        ' this point and is wrapped below.
        Using SQLCommand As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), SQLConnection)
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetDataSetSort = New DataSet
            SQLAdapter.Fill(GetDataSetSort, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Runs the same query and returns the same DataSet shape as GetDataSet(lngSalutationID); only
  ''' the method name in the error message differs.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetRecord = New DataSet
            SQLAdapter.Fill(GetRecord, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered read into a DataSet, built as in GetDataSet(ParamArray); an empty parameter
  ''' list returns the whole table.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' Conditions are joined with AND, so each added parameter narrows the result further.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetRecord = New DataSet
            SQLAdapter.Fill(GetRecord, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered read into a DataSet, with the same String-only LIKE rule as the other Like
  ''' methods.
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' An empty parameter list leaves no WHERE clause, so the whole table is returned.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddRange(aspParams)
          Using SQLAdapter As New SqlDataAdapter(SQLCommand)
            GetRecordLike = New DataSet
            SQLAdapter.Fill(GetRecordLike, "xSalutation")
          End Using
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "GetDataRow (using existing connection)"

  ''' <summary>
  ''' First row of the whole table, read on the caller's connection. Fill opens the connection if it
  ''' is closed and closes it again afterwards, and leaves an open connection open, so the caller's
  ''' connection state is unchanged.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            ' Returns Nothing for an empty table, as set at the top of the function.
            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered first row on the caller's connection; returns Nothing when nothing matches
  ''' or the table is empty.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRow = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      ' The AND-joined conditions come from the loop above, one per parameter, in the order the
      ' caller passed them.
      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRowLike = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' String values get LIKE; everything else, including numbers and dates, is compared for
        ' equality.
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRowLike = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Row for one ID on the caller's connection, or Nothing when the ID is not in the table.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataRow
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "Get Data Table (using existing connection)"

  ''' <summary>
  ''' All rows via the caller's connection into a new DataTable the caller owns; a pending local
  ''' transaction on that connection makes the command fail, so the transaction overload is needed
  ''' then.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Sorted whole-table read on the caller's connection; strOrderBy comes before scConnection here,
  ''' as in the other Sort overloads that put the sort first.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
    Try
      ' The sort is checked before the command exists, so a rejected sort never reaches the
      ' caller's connection.
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered rows on the caller's connection, into a new DataTable; no parameters returns
  ''' the whole table.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter and checked sort on the caller's connection; the ParamArray stays last, so the
  ''' sort and connection come before it.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered rows on the caller's connection into a new DataTable.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableLike = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableLike)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE filter and checked sort on the caller's connection; the sort is appended after the WHERE
  ''' text.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableLikeSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Rows for one ID on the caller's connection; an unknown ID yields an empty DataTable rather
  ''' than Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' One-ID read with a checked sort on the caller's connection; the constant already ends in ORDER
  ''' BY.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID ORDER BY "

      Using SQLCommand As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "GetDataSet (using existing connection)"

  ''' <summary>
  ''' Whole table into a new DataSet on the caller's connection, with the DataTable named
  ''' xSalutation.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Sorted whole table into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
    Try
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetSort = New DataSet
          SQLAdapter.Fill(GetDataSetSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter plus checked sort into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetSort = New DataSet
          SQLAdapter.Fill(GetDataSetSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered DataSet read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetLike = New DataSet
          SQLAdapter.Fill(GetDataSetLike, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE filter plus checked sort into a DataSet on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetLikeSort = New DataSet
          SQLAdapter.Fill(GetDataSetLikeSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' DataSet holding the rows for one ID, read on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' One-ID DataSet read with a checked sort on the caller's connection.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID ORDER BY "

      Using SQLCommand As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetSort = New DataSet
          SQLAdapter.Fill(GetDataSetSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Same as GetDataSet(scConnection, lngSalutationID) apart from the method name in the error
  ''' text.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecord = New DataSet
          SQLAdapter.Fill(GetRecord, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered DataSet read on the caller's connection, identical to the matching
  ''' GetDataSet apart from the error text.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecord = New DataSet
          SQLAdapter.Fill(GetRecord, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered DataSet read on the caller's connection, matching GetDataSetLike apart from the
  ''' error text.
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecordLike = New DataSet
          SQLAdapter.Fill(GetRecordLike, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "GetDataRow (using existing connection+transaction)"

  ''' <summary>
  ''' First row of the whole table read inside stTransaction, so it also sees rows this transaction
  ''' has written but not yet committed.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      ' Enlisting the command is required here: on a connection with a pending local transaction,
      ' SqlClient refuses a command that lacks it.
      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered first row inside the caller's transaction; returns Nothing when nothing
  ''' matches.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRow = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered first row inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
    GetDataRowLike = Nothing

    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRowLike = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Row for one ID inside the caller's transaction; an ID inserted earlier in the same transaction
  ''' is found even before commit.
  ''' </summary>
  Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long) As DataRow
    GetDataRow = Nothing

    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          Using DataTable As New DataTable("xSalutation")
            SQLAdapter.Fill(DataTable)

            If DataTable.Rows.Count > 0 Then GetDataRow = DataTable.Rows(0)
          End Using
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataRow: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "Get Data Table (using existing connection+transaction)"

  ''' <summary>
  ''' All rows inside the caller's transaction into a new DataTable the caller owns.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Sorted whole-table read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
    Try
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered rows inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter and checked sort inside the caller's transaction; the sort comes first in the
  ''' signature because the ParamArray must be last.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered rows inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableLike = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableLike)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE filter and checked sort inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableLikeSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableLikeSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Rows for one ID inside the caller's transaction; an unknown ID gives an empty table.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTable = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTable)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' One-ID read with a checked sort inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long) As DataTable
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID ORDER BY "

      Using SQLCommand As New SqlCommand(strSQL & CheckOrderBy(strOrderBy), scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataTableSort = New DataTable("xSalutation")
          SQLAdapter.Fill(GetDataTableSort)
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataTable: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "GetDataSet (using existing connection+transaction)"

  ''' <summary>
  ''' Whole table into a new DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Sorted whole table into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
    Try
      Dim strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetSort = New DataSet
          SQLAdapter.Fill(GetDataSetSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality filter plus checked sort into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetSort = New DataSet
          SQLAdapter.Fill(GetDataSetSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered DataSet read inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetLike = New DataSet
          SQLAdapter.Fill(GetDataSetLike, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE filter plus checked sort into a DataSet inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSetLikeSort = New DataSet
          SQLAdapter.Fill(GetDataSetLikeSort, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' DataSet with the rows for one ID inside the caller's transaction.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetDataSet = New DataSet
          SQLAdapter.Fill(GetDataSet, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetDataSet: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Same as GetDataSet(scConnection, stTransaction, lngSalutationID) apart from the method name in
  ''' the error text.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long) As DataSet
    Try
      Const strSQL As String = "SELECT [SalutationID], [SalutationName] FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecord = New DataSet
          SQLAdapter.Fill(GetRecord, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Equality-filtered DataSet read inside the caller's transaction, matching the corresponding
  ''' GetDataSet apart from the error text.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")
      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecord = New DataSet
          SQLAdapter.Fill(GetRecord, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' LIKE-filtered DataSet read inside the caller's transaction, matching GetDataSetLike apart from
  ''' the error text.
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
    Try
      Dim strSQL As String
      Dim lstSQL As New List(Of String)

      strSQL = "SELECT [SalutationID], [SalutationName] FROM [xSalutation]"

      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstSQL.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      If lstSQL.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstSQL.ToArray, " AND ")

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddRange(aspParams)
        Using SQLAdapter As New SqlDataAdapter(SQLCommand)
          GetRecordLike = New DataSet
          SQLAdapter.Fill(GetRecordLike, "xSalutation")
        End Using
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetRecord: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "Delete"
  ''' <summary>
  ''' Deletes the row with the given ID on its own connection. The row count is ignored, so deleting
  ''' a missing ID succeeds silently, and any server refusal, for example from a constraint, comes
  ''' back wrapped.
  ''' </summary>
  Friend Shared Sub Delete(ByVal lngSalutationID As Long)
    Try
      Const strSQL As String = "DELETE FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLConnection As New SqlConnection(gConnectionString)
        SQLConnection.Open()

        Using SQLCommand As New SqlCommand(strSQL, SQLConnection)
          SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
          SQLCommand.ExecuteNonQuery()
        End Using
        SQLConnection.Close()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Delete: Error deleting data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Delete on the caller's open connection, which is left open; a pending local transaction on it
  ''' requires the transaction overload.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngSalutationID As Long)
    Try
      Const strSQL As String = "DELETE FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Delete: Error deleting data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Delete inside the caller's transaction, so the row comes back if the caller rolls back.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngSalutationID As Long)
    Try
      Const strSQL As String = "DELETE FROM [xSalutation] " & _
       "WHERE [SalutationID] = @SalutationID"

      Using SQLCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        SQLCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID)
        SQLCommand.ExecuteNonQuery()
      End Using
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.Delete: Error deleting data from table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Sub

#End Region

#Region "Lookup From Table"
  ''' <summary>
  ''' Filters an already loaded DataTable in memory and returns its first matching row, or Nothing.
  ''' Parameters are turned into a DataTable filter expression, not SQL, so values are written into
  ''' the filter text as literals and the name after '@' is used unbracketed as the column name.
  ''' </summary>
  Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
    Dim lstSQL As New List(Of String)

    Try
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          ' String is tested before IsNumeric, so the text "7" is quoted as '7' rather than
          ' written as the number 7; single quotes are doubled, so it's becomes 'it''s'.
          lstSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf spParam.Value Is Boolean Then
          ' Booleans are written as the quoted text True or False.
          lstSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
        ElseIf TypeOf spParam.Value Is Date Then
          ' The date is formatted with the invariant culture and wrapped in # marks, giving the
          ' MM/dd/yyyy HH:mm:ss form whatever the thread's culture is.
          lstSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
        ElseIf IsNumeric(spParam.Value) Then
          ' Invariant number formatting keeps a dot as the decimal separator, so 2.5 is written as
          ' 2.5 even under a culture that uses a comma.
          lstSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
        Else
          ' Any other type, DBNull among them, is refused with its type name and field; the catch
          ' below wraps that message again.
          Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If
      Next
      ' Conditions are AND-ed; with no parameters the filter is empty and Select returns every
      ' row.
      Dim aDataRows() As DataRow = dtTable.Select(String.Join(" AND ", lstSQL.ToArray))
      ' An empty result gives Nothing; otherwise the first element of the Select result is
      ' returned.
      If aDataRows Is Nothing OrElse aDataRows.Length = 0 Then
        Return Nothing
      Else
        Return aDataRows(0)
      End If
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.LookupDataRowFromTable: Error filtering data in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Same filtering as LookupDataRowFromTable, but returns all matching rows copied into a new
  ''' table with the source's schema.
  ''' </summary>
  Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Dim lstSQL As New List(Of String)

    Try
      ' Clone copies the columns and constraints without rows, so the result has the same shape
      ' even when nothing matches.
      Dim dtNewTable As DataTable = dtTable.Clone()
      For Each spParam As SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        If TypeOf spParam.Value Is String Then
          lstSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
        ElseIf TypeOf spParam.Value Is Boolean Then
          lstSQL.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
        ElseIf TypeOf spParam.Value Is Date Then
          lstSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
        ElseIf IsNumeric(spParam.Value) Then
          lstSQL.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
        Else
          Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If
      Next
      ' Select leaves dtTable untouched; the matches are copied below, not moved.
      Dim aDataRows() As DataRow = dtTable.Select(String.Join(" AND ", lstSQL.ToArray))
      If aDataRows IsNot Nothing Then
        For Each drRow As DataRow In aDataRows
          ' ImportRow copies the row's values and row state into the new table.
          dtNewTable.ImportRow(drRow)
        Next
      End If
      ' An empty new table, not Nothing, is the result when no row matches.
      Return dtNewTable
    Catch exThreadEx As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.LookupDataTableFromTable: Error filtering data in table ""xSalutation"": " & ex.Message, ex)
    End Try
  End Function

#End Region

#Region "Check"

  ''' <summary>
  ''' Returns the ID when a row matching lngSalutationID exists and 0 when none does, on the
  ''' caller's open connection; callers can test the result against 0.
  ''' </summary>
  Friend Shared Function CheckID(ByVal SqlConnection As SqlClient.SqlConnection, ByVal lngSalutationID As Long) As Long
    Dim strSQL As String
    Dim lngRecord As Long = 0

    Try
      strSQL = "SELECT SalutationID FROM xSalutation " & _
             "WHERE SalutationID LIKE @SalutationID"
      Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)
      SqlCommand.Parameters.AddWithValue("@SalutationID", lngSalutationID).Value = lngSalutationID
      ' ExecuteReader needs the connection open; it is not opened here.
      Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader
      While SqlReader.Read
        ' Item(0) is an Object and is converted to Long on assignment; the loop keeps the last
        ' value read.
        lngRecord = SqlReader.Item(0)
      End While
      ' Closing the reader frees the connection for the caller's next command, since a connection
      ' serves one open reader at a time unless multiple active result sets are enabled.
      SqlReader.Close()
    Catch ex As Exception
      ' Unlike the data methods, this catch has no separate ThreadAbortException clause, so every
      ' exception passes through the wrapping.
      Throw New ApplicationException("clsxSalutation.CheckID: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try

    Return lngRecord
  End Function

  ''' <summary>
  ''' Looks up an ID by name on its own connection. Returns 0 when nothing matches.
  ''' </summary>
  Friend Shared Function GetID(ByVal strSalutation As String) As Long
    Dim strSQL As String
    Dim lngRecord As Long = 0

    Try
      strSQL = "SELECT SalutationID FROM xSalutation " & _
               "WHERE SalutationName = @SalutationName"
      Using SqlConnection As New SqlClient.SqlConnection(gConnectionString)
        ' The command is created before Open, which works because the connection is only needed
        ' when the reader runs.
        Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)
        SqlConnection.Open()
        ' AddWithValue types the parameter from the String argument as NVarChar.
        SqlCommand.Parameters.AddWithValue("@SalutationName", strSalutation).Value = strSalutation
        Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader
        ' If several rows have the name, the ID of the last row read is returned.
        While SqlReader.Read
          lngRecord = SqlReader.Item(0)
        End While
        ' End Using closes the connection after the reader, and also when the read throws.
        SqlReader.Close()
      End Using
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetID: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try

    Return lngRecord
  End Function

  ''' <summary>
  ''' Name lookup on the caller's open connection; returns the SalutationID of the last matching row
  ''' read, or 0 when the name is absent. The match is an = comparison, so case sensitivity follows
  ''' the column's collation.
  ''' </summary>
  Friend Shared Function GetID(ByVal SQLConnection As SqlClient.SqlConnection, ByVal strSalutation As String) As Long
    Dim strSQL As String
    Dim lngRecord As Long = 0

    Try
      strSQL = "SELECT SalutationID FROM xSalutation " & _
               "WHERE SalutationName = @SalutationName"
      Dim SqlCommand As New SqlCommand(strSQL, SQLConnection)
      SqlCommand.Parameters.AddWithValue("@SalutationName", strSalutation).Value = strSalutation
      ' The reader must be closed before the caller issues another command on SQLConnection.
      Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader
      While SqlReader.Read
        lngRecord = SqlReader.Item(0)
      End While
      SqlReader.Close()
    Catch ex As Exception
      Throw New ApplicationException("clsxSalutation.GetID: Error retrieving data from table ""xSalutation"": " & ex.Message, ex)
    End Try

    Return lngRecord
  End Function

#End Region

  ''' <summary>
  ''' Checks a caller's sort text before it is concatenated into an ORDER BY clause, returning it
  ''' unchanged when it passes and throwing ApplicationException otherwise.
  ''' </summary>
  Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
    ' Nothing and blank text come back as a constant sort, so ORDER BY is never left with no
    ' column.
    If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
    ' The first pass allows only letters, digits, spaces, commas, square brackets, dots and
    ' underscores. Example: "SalutationName DESC, [SalutationID]" passes, "SalutationName;X" fails
    ' at the semicolon, and "(SELECT NULL)" would fail on its parentheses, which is why blank text
    ' returns before this loop.
    For Each chrOrderBy As Char In strOrderBy
      If Not (Char.IsLetterOrDigit(chrOrderBy) OrElse " ,[]._".IndexOf(chrOrderBy) >= 0) Then
        Throw New ApplicationException("Invalid character in sort order: " & strOrderBy)
      End If
    Next
    ' Each comma-separated item must also be one name, optionally dotted, and an optional ASC or
    ' DESC, so no further words can follow a column.
    If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then Throw New ApplicationException("Invalid sort order: " & strOrderBy)
    ' Example: "Name ASC DESC" passes the character pass but fails the pattern, since only one
    ' direction word may follow each name, while "dbo.[Salutation Name] asc" passes because (?i)
    ' ignores case and brackets may hold spaces.
    Return strOrderBy
  End Function

End Class
