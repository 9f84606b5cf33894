' Reads and updates rows of the ilnkBookingAsset table through ADO.NET, and every method is
' Shared, so callers never hold an instance. The full-column Update overloads write all twelve
' non-key columns. The ParamArray Update overloads write only the columns named by caller-built
' SqlParameters, either on their own connection, on the caller's open connection, or inside the
' caller's transaction. The read methods all select the same thirteen columns, optionally narrow
' them with a WHERE built from parameter names and, in the Sort variants, a pattern-checked ORDER
' BY, then return either the first row or the whole filled DataTable. Parameter names double as
' column names ("@X" becomes "[X] = @X"), so each must start with '@' and match a column.
' ThreadAbortException passes straight through, and any other error is rethrown as an
' ApplicationException labelled with the class, a method name and the table, with the original
' kept as InnerException.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsilnkBookingAsset
  ''' <summary>
  ''' Builds the SET list from the parameter names, opens its own connection from
  ''' ApplicationVariables.gConnectionString, and updates the row whose lnkBookingAssetID equals
  ''' declnkBookingAssetID; only the columns passed are changed, and the others keep their stored
  ''' values.
  ''' </summary>
  Friend Shared Overloads Sub Update(ByVal declnkBookingAssetID As Decimal, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim colSQL As New List(Of String)
    Try
      For Each spParam As SqlParameter In aspParams
        ' A name without '@' could not serve as both column name and placeholder, so it is
        ' rejected before any SQL is built; the Catch below rewraps this throw with the Update
        ' label.
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' TrimStart strips the leading '@' to get the column, so a parameter named
        ' @lnkBookingAssetQty yields [lnkBookingAssetQty] = @lnkBookingAssetQty. The brackets
        ' quote the name but do not check that the column exists; an unknown column fails only
        ' when SQL Server compiles the statement.
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.TrimStart("@"c), spParam.ParameterName))
      Next
      ' Clauses are joined with commas in array order, e.g. @LocationID then @BookingID give SET
      ' [LocationID] = @LocationID, [BookingID] = @BookingID.
      strSQL = "UPDATE [ilnkBookingAsset] SET " & String.Join(", ", colSQL.ToArray) & " WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          ' The key is bound from the argument rather than from aspParams, so the WHERE clause is
          ' tied to declnkBookingAssetID whatever columns are being set.
          cmdCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
          ' The caller's own SqlParameter objects are attached to this command;
          ' SqlParameterCollection refuses a parameter that already belongs to another collection,
          ' so each object should go to only one command.
          cmdCommand.Parameters.AddRange(aspParams)
          ' The affected-row count is discarded, so an ID that matches no row completes without
          ' any error.
          cmdCommand.ExecuteNonQuery()
        End Using
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      ' ThreadAbortException is rethrown untouched so the general handler below does not wrap it.
      Throw
    Catch excError As Exception
      ' Every other failure, including the missing-'@' check above, is wrapped with the method and
      ' table label, and the original is kept as InnerException.
      Throw New ApplicationException("clsilnkBookingAsset.Update: Error updating record in table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
  End Sub
  ''' <summary>
  ''' Writes all twelve non-key columns in one statement on scConnection. The caller must already
  ''' have opened that connection and keeps ownership of it, because this overload neither opens nor
  ''' closes it.
  ''' </summary>
  Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal declnkBookingAssetID As Decimal, ByVal decAssetInventoryID As Decimal, ByVal decLocationID As Decimal, ByVal decBookingID As Decimal, ByVal blnlnkBookingAssetIsActive As Boolean, ByVal declnkBookingAssetQty As Decimal, ByVal declnkBookingAssetEnteredBy As Decimal, ByVal blnlnkBookingAssetIsConsumable As Boolean, ByVal declnkBookingReturnQty As Decimal, ByVal blnlnkBookingIsCheckedOut As Boolean, ByVal declnkBookingCheckedOutQty As Decimal, ByVal decInventoryID? As Decimal, ByVal decAssetID? As Decimal)
    Dim strSQL As String
    Try
      strSQL = "UPDATE [ilnkBookingAsset] SET " & _
                          "[AssetInventoryID] = @AssetInventoryID, " & _
                          "[LocationID] = @LocationID, " & _
                          "[BookingID] = @BookingID, " & _
                          "[lnkBookingAssetIsActive] = @lnkBookingAssetIsActive, " & _
                          "[lnkBookingAssetQty] = @lnkBookingAssetQty, " & _
                          "[lnkBookingAssetEnteredBy] = @lnkBookingAssetEnteredBy, " & _
                          "[lnkBookingAssetIsConsumable] = @lnkBookingAssetIsConsumable, " & _
                          "[lnkBookingReturnQty] = @lnkBookingReturnQty, " & _
                          "[lnkBookingIsCheckedOut] = @lnkBookingIsCheckedOut, " & _
                          "[lnkBookingCheckedOutQty] = @lnkBookingCheckedOutQty, " & _
                          "[InventoryID] = @InventoryID, " & _
                          "[AssetID] = @AssetID " & _
                 "WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      ' No transaction is given to this command, so SqlClient rejects it if the caller has begun a
      ' local transaction on scConnection; the overload that takes a SqlTransaction covers that
      ' case.
      Using cmdCommand As New SqlCommand(strSQL, scConnection)
        cmdCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
        cmdCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
        cmdCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
        cmdCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
        ' Booleans are sent as SQL bit, with True as 1 and False as 0.
        cmdCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
        cmdCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
        cmdCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
        cmdCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
        cmdCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
        cmdCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
        cmdCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
        ' A nullable with no value is sent as DBNull.Value so the column is written as SQL NULL;
        ' SqlClient treats a plain Nothing value as a parameter with no value supplied.
        If decInventoryID Is Nothing Then
          cmdCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          cmdCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID
        End If
        ' AssetID follows the same null rule as InventoryID.
        If decAssetID Is Nothing Then
          cmdCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          cmdCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
        End If
        cmdCommand.ExecuteNonQuery()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.Update: Error updating record in table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
  End Sub
  ''' <summary>
  ''' Uses the same name-to-column SET logic as the self-connecting overload, but runs on the
  ''' caller's already open scConnection and leaves it open.
  ''' </summary>
  Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal declnkBookingAssetID As Decimal, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim colSQL As New List(Of String)
    Try
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' The mapping is the same as above: @BookingID becomes [BookingID] = @BookingID.
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.TrimStart("@"c), spParam.ParameterName))
      Next
      strSQL = "UPDATE [ilnkBookingAsset] SET " & String.Join(", ", colSQL.ToArray) & " WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      Using cmdCommand As New SqlCommand(strSQL, scConnection)
        cmdCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
        cmdCommand.Parameters.AddRange(aspParams)
        cmdCommand.ExecuteNonQuery()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.Update: Error updating record in table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
  End Sub
  ''' <summary>
  ''' Full-column update enlisted in stTransaction, so the change commits or rolls back together
  ''' with the caller's other work; scConnection must be the connection on which that transaction
  ''' was started.
  ''' </summary>
  Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal declnkBookingAssetID As Decimal, ByVal decAssetInventoryID As Decimal, ByVal decLocationID As Decimal, ByVal decBookingID As Decimal, ByVal blnlnkBookingAssetIsActive As Boolean, ByVal declnkBookingAssetQty As Decimal, ByVal declnkBookingAssetEnteredBy As Decimal, ByVal blnlnkBookingAssetIsConsumable As Boolean, ByVal declnkBookingReturnQty As Decimal, ByVal blnlnkBookingIsCheckedOut As Boolean, ByVal declnkBookingCheckedOutQty As Decimal, ByVal decInventoryID? As Decimal, ByVal decAssetID? As Decimal)
    Dim strSQL As String
    Try
      strSQL = "UPDATE [ilnkBookingAsset] SET " & _
                          "[AssetInventoryID] = @AssetInventoryID, " & _
                          "[LocationID] = @LocationID, " & _
                          "[BookingID] = @BookingID, " & _
                          "[lnkBookingAssetIsActive] = @lnkBookingAssetIsActive, " & _
                          "[lnkBookingAssetQty] = @lnkBookingAssetQty, " & _
                          "[lnkBookingAssetEnteredBy] = @lnkBookingAssetEnteredBy, " & _
                          "[lnkBookingAssetIsConsumable] = @lnkBookingAssetIsConsumable, " & _
                          "[lnkBookingReturnQty] = @lnkBookingReturnQty, " & _
                          "[lnkBookingIsCheckedOut] = @lnkBookingIsCheckedOut, " & _
                          "[lnkBookingCheckedOutQty] = @lnkBookingCheckedOutQty, " & _
                          "[InventoryID] = @InventoryID, " & _
                          "[AssetID] = @AssetID " & _
                 "WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      ' The transaction is handed to the command because SqlClient refuses to run a command
      ' without it on a connection that has a pending local transaction.
      Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
        cmdCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
        cmdCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
        cmdCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
        cmdCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
        cmdCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
        cmdCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
        cmdCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
        cmdCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
        cmdCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
        cmdCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
        If decInventoryID Is Nothing Then
          cmdCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          cmdCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID
        End If
        If decAssetID Is Nothing Then
          cmdCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
        Else
          cmdCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
        End If
        cmdCommand.ExecuteNonQuery()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.Update: Error updating record in table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
  End Sub
  ''' <summary>
  ''' Dynamic-column update inside the caller's transaction, combining the parameter-name mapping
  ''' with transaction enlistment; the caller commits or rolls back.
  ''' </summary>
  Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal declnkBookingAssetID As Decimal, ByVal ParamArray aspParams() As SqlParameter)
    Dim strSQL As String
    Dim colSQL As New List(Of String)
    Try
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.TrimStart("@"c), spParam.ParameterName))
      Next
      strSQL = "UPDATE [ilnkBookingAsset] SET " & String.Join(", ", colSQL.ToArray) & " WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      ' The command joins stTransaction so this partial update shares the caller's commit or
      ' rollback.
      Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
        cmdCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
        cmdCommand.Parameters.AddRange(aspParams)
        cmdCommand.ExecuteNonQuery()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.Update: Error updating record in table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
  End Sub
  ''' <summary>
  ''' Returns the first row of the whole table as sent by SQL Server, or Nothing when the table is
  ''' empty; with no ORDER BY, the server does not guarantee which row comes first.
  ''' </summary>
  Friend Shared Overloads Function GetDataRow() As DataRow
    Dim strSQL As String
    Dim drRow As DataRow = Nothing
    Try
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            ' The DataTable is disposed when this block ends, but the returned row still holds its
            ' values and its Table reference.
            Using tblDataTable As New DataTable("ilnkBookingAsset")
              'Fill the table from the adapter
              adpAdapter.Fill(tblDataTable)
              If tblDataTable.Rows.Count > 0 Then
                ' Only row 0 is kept; Fill still reads every row from the server, and the rest are
                ' dropped.
                drRow = tblDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return drRow
  End Function
  Friend Shared Overloads Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    Dim strSQL As String
    Dim drRow As DataRow = Nothing
    Try
      Dim colSQL As New List(Of String)
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' Trim removes '@' from both ends of the name, whereas the Update methods use TrimStart,
        ' which removes it only from the front.
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.Trim("@"c), spParam.ParameterName))
      Next
      ' WHERE is added only when there is at least one condition, so a call with no parameters
      ' runs the bare SELECT and acts like the parameterless overload.
      If colSQL.Count > 0 Then
        strSQL += " WHERE " & Join(colSQL.ToArray, " AND ")
      End If
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          ' The same parameter objects that named the columns now supply the values for their
          ' placeholders.
          cmdCommand.Parameters.AddRange(aspParams)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            Using tblDataTable As New DataTable("ilnkBookingAsset")
              'Fill the table from the adapter
              adpAdapter.Fill(tblDataTable)
              If tblDataTable.Rows.Count > 0 Then
                drRow = tblDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return drRow
  End Function
  ''' <summary>
  ''' Works like the filtered GetDataRow, except that string-valued parameters are compared with
  ''' LIKE. The caller puts any wildcards in the value, so a value of 'AB%' matches entries
  ''' beginning with AB, while a value without wildcards matches only the exact text.
  ''' </summary>
  Friend Shared Overloads Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
    Dim strSQL As String
    Dim drRow As DataRow = Nothing
    Try
      Dim colSQL As New List(Of String)
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        ' The choice depends on the runtime type of Value, not on the column or the SqlDbType: a
        ' String gives LIKE, while decimals, booleans and DBNull.Value give '='.
        If TypeOf (spParam.Value()) Is String Then
          colSQL.Add(String.Format("[{0}] LIKE {1}", spParam.ParameterName.Trim("@"c), spParam.ParameterName))
        Else
          colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.Trim("@"c), spParam.ParameterName))
        End If
      Next
      If colSQL.Count > 0 Then
        strSQL += " WHERE " & Join(colSQL.ToArray, " AND ")
      End If
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          cmdCommand.Parameters.AddRange(aspParams)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            Using tblDataTable As New DataTable("ilnkBookingAsset")
              'Fill the table from the adapter
              adpAdapter.Fill(tblDataTable)
              If tblDataTable.Rows.Count > 0 Then
                drRow = tblDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      ' Errors here carry the GetDataRow label, the same as the other single-row reads.
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return drRow
  End Function
  ''' <summary>
  ''' Primary-key lookup that returns the row with this lnkBookingAssetID, or Nothing if none
  ''' exists.
  ''' </summary>
  Friend Shared Overloads Function GetDataRow(ByVal declnkBookingAssetID As Decimal) As DataRow
    Dim strSQL As String
    Dim drRow As DataRow = Nothing
    Try
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          ' AddWithValue infers the SQL type from the .NET Decimal, so the key goes out as a
          ' decimal parameter, as in the explicit Update bindings.
          cmdCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            Using tblDataTable As New DataTable("ilnkBookingAsset")
              'Fill the table from the adapter
              adpAdapter.Fill(tblDataTable)
              If tblDataTable.Rows.Count > 0 Then
                drRow = tblDataTable.Rows(0)
              End If
            End Using
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return drRow
  End Function
  ''' <summary>
  ''' Returns every row of the table in a DataTable named ilnkBookingAsset; an empty table gives a
  ''' DataTable with the selected columns and zero rows.
  ''' </summary>
  Friend Shared Overloads Function GetDataTable() As DataTable
    Dim strSQL As String
    Dim dtDataTable As DataTable
    Try
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            ' Unlike the row readers, the table is created outside a Using block because it is
            ' returned, and the caller owns it from then on.
            dtDataTable = New DataTable("ilnkBookingAsset")
            'Fill the table from the adapter
            adpAdapter.Fill(dtDataTable)
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return dtDataTable
  End Function
  ''' <summary>
  ''' Returns all rows ordered by strOrderBy. Column names cannot be sent as SQL parameters, so the
  ''' text is spliced into the statement directly, but only after the pattern check below.
  ''' </summary>
  Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
    Dim strSQL As String
    Dim dtDataTable As DataTable
    Try
      ' The pattern allows a comma-separated list of items, each a bare word or a bracketed name
      ' of letters, digits, underscores and spaces. An item may be dotted and may end in ASC or
      ' DESC in any case. 'BookingID DESC, [lnkBookingAssetQty]' passes and 'BookingID + 1' fails
      ' on the '+'. Nothing becomes "" and fails, because at least one item is required.
      If Not Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
        ' This throw is inside Try, so the caller sees it wrapped with the GetDataTable label.
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      ' The pattern checks only the form of the text; a well-formed but unknown column still fails
      ' at the server.
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] ORDER BY " & strOrderBy
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            dtDataTable = New DataTable("ilnkBookingAsset")
            'Fill the table from the adapter
            adpAdapter.Fill(dtDataTable)
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return dtDataTable
  End Function
  Friend Shared Overloads Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Dim strSQL As String
    Dim dtDataTable As DataTable
    Try
      Dim colSQL As New List(Of String)
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.Trim("@"c), spParam.ParameterName))
      Next
      If colSQL.Count > 0 Then
        strSQL += " WHERE " & Join(colSQL.ToArray, " AND ")
      End If
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          cmdCommand.Parameters.AddRange(aspParams)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            dtDataTable = New DataTable("ilnkBookingAsset")
            'Fill the table from the adapter
            adpAdapter.Fill(dtDataTable)
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return dtDataTable
  End Function
  ''' <summary>
  ''' Combines the equality filter with the checked sort, returning all matching rows in the
  ''' requested order.
  ''' </summary>
  Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
    Dim strSQL As String
    Dim dtDataTable As DataTable
    Try
      Dim colSQL As New List(Of String)
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
      For Each spParam As SqlParameter In aspParams
        If spParam.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        End If
        colSQL.Add(String.Format("[{0}] = {1}", spParam.ParameterName.Trim("@"c), spParam.ParameterName))
      Next
      If colSQL.Count > 0 Then
        strSQL += " WHERE " & Join(colSQL.ToArray, " AND ")
      End If
      ' The same pattern check as the sort-only overload runs after the filter text is built but
      ' before any connection is opened, so bad input costs no round trip.
      If Not Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*\s*$") Then
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      ' ORDER BY is appended only after the WHERE clause has been added, because SQL requires
      ' ORDER BY to come after WHERE.
      strSQL += " ORDER BY " & strOrderBy
      Using cnConnection As New SqlConnection(ApplicationVariables.gConnectionString)
        'Open the connection
        cnConnection.Open()
        Using cmdCommand As New SqlCommand(strSQL, cnConnection)
          ' The parameters bind only to the WHERE placeholders; the ORDER BY text uses none of
          ' them.
          cmdCommand.Parameters.AddRange(aspParams)
          Using adpAdapter As New SqlDataAdapter(cmdCommand)
            dtDataTable = New DataTable("ilnkBookingAsset")
            'Fill the table from the adapter
            adpAdapter.Fill(dtDataTable)
          End Using
        End Using
        'Close the connection
        cnConnection.Close()
      End Using
    Catch exp As System.Threading.ThreadAbortException
      Throw
    Catch excError As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & excError.Message, excError)
    End Try
    Return dtDataTable
  End Function
End Class
