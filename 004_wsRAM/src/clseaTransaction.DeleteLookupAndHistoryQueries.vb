' Provides data access for the eaTransaction table through ADO.NET SqlClient commands. One group
' of methods reads rows into a DataSet whose table is named "eaTransaction", either by key or by a
' WHERE clause built from SqlParameter names. Two lookup methods filter an already loaded
' DataTable in memory. The remaining methods delete rows, reassign rows to another asset, or read
' the latest matching transaction. Methods that take a connection expect the caller to have opened
' it; methods that take none open and close their own connection from gConnectionString.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Friend NotInheritable Class clseaTransaction

#Region "GetDataSet"
  ''' <summary>
  ''' Loads the single row whose TransactionID matches into a new DataSet under the table name
  ''' "eaTransaction". When no row matches, the table is still created, with its columns and zero
  ''' rows. The command is enlisted in stTransaction so the read can see uncommitted changes made in
  ''' that transaction.
  ''' </summary>
  Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTransactionID As Long) As DataSet
    Dim dsDataSet As DataSet

    Try
      Dim strSQL As String = "SELECT " & _
          "[TransactionID], " & _
          "[TransactionDate], " & _
          "[TransactionLocationToID], " & _
          "[TransactionLocationFromID], " & _
          "[AssetID], " & _
          "[UserID], " & _
          "[ReasonID], " & _
          "[TransactionComments], " & _
          "[TransactionTypeID], " & _
          "[TransactionPO], " & _
          "[TransactionInvoice], " & _
          "[TransactionAssignedTo], " & _
          "[TransactionCost], " & _
          "[TransactionAssignedType], " & _
          "[ContactID], " & _
          "[TransactionIsCurrent], " & _
          "[TransactionIsCost], " & _
          "[TransactionIsUpdated] " & _
          "FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        SqlCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)

        Using dasDataAdapter = New SqlClient.SqlDataAdapter(SqlCommand)
          dsDataSet = New DataSet
          dasDataAdapter.Fill(dsDataSet, "eaTransaction")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      ' Thread aborts are rethrown unchanged rather than wrapped, so the abort is not hidden
      ' inside an ApplicationException.
      Throw
    Catch ex As Exception
      ' Every other failure is wrapped with the method name and table, and keeps the original
      ' exception as InnerException.
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return dsDataSet
  End Function

  ''' <summary>
  ''' Returns the same result as GetDataSet for the same key; the two methods run the same query.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTransactionID As Long) As DataSet
    Dim dsDataSet As DataSet

    Try
      Dim strSQL As String = "SELECT " & _
          "[TransactionID], " & _
          "[TransactionDate], " & _
          "[TransactionLocationToID], " & _
          "[TransactionLocationFromID], " & _
          "[AssetID], " & _
          "[UserID], " & _
          "[ReasonID], " & _
          "[TransactionComments], " & _
          "[TransactionTypeID], " & _
          "[TransactionPO], " & _
          "[TransactionInvoice], " & _
          "[TransactionAssignedTo], " & _
          "[TransactionCost], " & _
          "[TransactionAssignedType], " & _
          "[ContactID], " & _
          "[TransactionIsCurrent], " & _
          "[TransactionIsCost], " & _
          "[TransactionIsUpdated] " & _
          "FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        SqlCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)

        Using dasDataAdapter = New SqlClient.SqlDataAdapter(SqlCommand)
          dsDataSet = New DataSet
          dasDataAdapter.Fill(dsDataSet, "eaTransaction")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return dsDataSet
  End Function

  Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
    Dim dsDataSet As DataSet

    Try
      Dim lstWhere As New List(Of String)
      Dim strSQL As String = "SELECT " & _
          "[TransactionID], " & _
          "[TransactionDate], " & _
          "[TransactionLocationToID], " & _
          "[TransactionLocationFromID], " & _
          "[AssetID], " & _
          "[UserID], " & _
          "[ReasonID], " & _
          "[TransactionComments], " & _
          "[TransactionTypeID], " & _
          "[TransactionPO], " & _
          "[TransactionInvoice], " & _
          "[TransactionAssignedTo], " & _
          "[TransactionCost], " & _
          "[TransactionAssignedType], " & _
          "[ContactID], " & _
          "[TransactionIsCurrent], " & _
          "[TransactionIsCost], " & _
          "[TransactionIsUpdated] " & _
          "FROM [eaTransaction]"

      For Each spParam As SqlClient.SqlParameter In aspParams
        ' The leading '@' is required because the name is used both as the SQL parameter
        ' placeholder and, with '@' removed, as the column name.
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' Trim removes '@' from both ends of the name. The column name is inserted into the SQL
        ' text directly, so it comes only from parameter names the caller builds.
        lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
      Next
      If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The caller's own SqlParameter objects are attached to this command. They are added after
        ' the WHERE text, so every placeholder in the text has a matching value.
        SqlCommand.Parameters.AddRange(aspParams)
        Using dasDataAdapter = New SqlClient.SqlDataAdapter(SqlCommand)
          dsDataSet = New DataSet
          dasDataAdapter.Fill(dsDataSet, "eaTransaction")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return dsDataSet
  End Function

  ''' <summary>
  ''' Works like the parameter-based GetRecord, except that string values are compared with LIKE.
  ''' The caller must put any wildcards in the value itself: "%ABC%" matches any text containing
  ''' ABC, while "ABC" with no wildcard behaves like equality. All other value types are still
  ''' compared with "=".
  ''' </summary>
  Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
    Dim dsDataSet As DataSet

    Try
      Dim lstWhere As New List(Of String)
      Dim strSQL As String = "SELECT " & _
          "[TransactionID], " & _
          "[TransactionDate], " & _
          "[TransactionLocationToID], " & _
          "[TransactionLocationFromID], " & _
          "[AssetID], " & _
          "[UserID], " & _
          "[ReasonID], " & _
          "[TransactionComments], " & _
          "[TransactionTypeID], " & _
          "[TransactionPO], " & _
          "[TransactionInvoice], " & _
          "[TransactionAssignedTo], " & _
          "[TransactionCost], " & _
          "[TransactionAssignedType], " & _
          "[ContactID], " & _
          "[TransactionIsCurrent], " & _
          "[TransactionIsCost], " & _
          "[TransactionIsUpdated] " & _
          "FROM [eaTransaction]"

      For Each spParam As SqlClient.SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        ' The choice between LIKE and "=" depends on the runtime type of Value, not on the
        ' parameter's SqlDbType. A numeric code passed as a String is therefore matched with LIKE.
        If TypeOf spParam.Value Is String Then
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
        Else
          lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next
      If lstWhere.Count > 0 Then strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        SqlCommand.Parameters.AddRange(aspParams)
        Using dasDataAdapter = New SqlClient.SqlDataAdapter(SqlCommand)
          dsDataSet = New DataSet
          dasDataAdapter.Fill(dsDataSet, "eaTransaction")
        End Using
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return dsDataSet
  End Function
#End Region

#Region "Delete"
  ''' <summary>
  ''' Opens and closes its own connection, so the delete commits on its own and cannot join a
  ''' caller's transaction. A TransactionID that does not exist deletes nothing and raises no error.
  ''' </summary>
  Friend Shared Sub Delete(ByVal lngTransactionID As Long)
    Try
      Dim strSQL As String = "DELETE FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"


      Using scConnection = New SqlClient.SqlConnection(gConnectionString)
        scConnection.Open()

        Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
          SqlCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
          SqlCommand.ExecuteNonQuery()
        End Using

        scConnection.Close()
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Delete: Error deleting data from table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Runs on a connection the caller has already opened, without a transaction. If that connection
  ''' has a pending local transaction, SqlClient rejects the command, so use the three-argument
  ''' overload in that case.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngTransactionID As Long)
    Try
      Dim strSQL As String = "DELETE FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
        SqlCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Delete: Error deleting data from table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Deletes inside the caller's transaction, so the row is removed only if the caller commits.
  ''' </summary>
  Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngTransactionID As Long)
    Try
      Dim strSQL As String = "DELETE FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        SqlCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
        SqlCommand.ExecuteNonQuery()
      End Using

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Delete: Error deleting data from table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub
#End Region

#Region "Lookups"

#Region "FromTable"
  ''' <summary>
  ''' Filters a DataTable already in memory, not the database, and returns the first matching row.
  ''' It returns Nothing when there is no match. Each parameter becomes one clause of a
  ''' DataTable.Select filter expression, and the clauses are joined with AND. With no parameters
  ''' the filter is empty, so Select returns every row and the first row of the table is returned.
  ''' </summary>
  Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
    Dim lstWhere As New List(Of String)

    Try
      For Each spParam As SqlClient.SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

        If TypeOf spParam.Value Is String Then
          ' String values are wrapped in single quotes, and any embedded apostrophe is doubled so
          ' that it stays part of the literal. For example, O'Brien becomes 'O''Brien'.
          lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")

        ElseIf TypeOf spParam.Value Is Boolean Then
          ' Booleans are turned into the text True or False inside quotes; the filter engine
          ' converts that text when it compares against a Boolean column.
          lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")

        ElseIf TypeOf spParam.Value Is Date Then
          ' Dates go between # delimiters and use invariant-culture formatting, so the filter does
          ' not depend on the machine's regional date settings.
          lstWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))

        ElseIf IsNumeric(spParam.Value) Then
          ' Numbers also use invariant formatting, so a decimal value always uses a period as its
          ' separator in the expression.
          lstWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))

        Else
          ' Any other value type, such as Guid or a byte array, stops the lookup. The message
          ' names the type and the column.
          Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If
      Next

      Dim drwRows = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))
      If drwRows Is Nothing OrElse drwRows.Length = 0 Then Return Nothing
      ' If several rows match, which one comes first depends on the order DataTable.Select returns
      ' them in; no sort expression is given.
      Return drwRows(0)

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.LookupDataRowFromTable: Error filtering data in table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Function

  ''' <summary>
  ''' Uses the same filter rules as LookupDataRowFromTable, but copies every matching row into a new
  ''' table with the same schema. If nothing matches, it returns an empty table rather than Nothing.
  ''' </summary>
  Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
    Dim lstWhere As New List(Of String)

    Try
      ' Clone copies only the columns and constraints, not the rows, so the new table starts
      ' empty.
      Dim dtNew = dtTable.Clone()

      For Each spParam As SqlClient.SqlParameter In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

        If TypeOf spParam.Value Is String Then
          lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")

        ElseIf TypeOf spParam.Value Is Boolean Then
          lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")

        ElseIf TypeOf spParam.Value Is Date Then
          lstWhere.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))

        ElseIf IsNumeric(spParam.Value) Then
          lstWhere.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))

        Else
          Throw New System.ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
        End If

      Next

      Dim drwRows = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))
      If drwRows IsNot Nothing Then
        For Each drwOldRow As DataRow In drwRows
          ' ImportRow copies each row's values and row state into dtNew. The rows in dtTable stay
          ' where they are and are not changed.
          dtNew.ImportRow(drwOldRow)
        Next
      End If

      Return dtNew

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.LookupDataTableFromTable: Error filtering data in table ""eaTransaction"": " & ex.Message, ex)
    End Try

  End Function

#End Region

  ''' <summary>
  ''' Returns "first last: dd/MM/yyyy HH:mm:ss" for the newest "Check Out" transaction of the asset,
  ''' or an empty string if there is none. AssetNo is compared with LIKE, so wildcards in strAssetNo
  ''' widen the match. The inner joins skip transactions that have no matching contact, asset or
  ''' transaction type.
  ''' </summary>
  Friend Shared Function GetLastCheckOutDetails(ByVal SqlConnection As SqlConnection, ByVal strAssetNo As String) As String
    Dim LastCheckOutDetails As String = ""
    Dim strSQL As String
    strSQL = "SELECT TOP (1) eaTransaction.TransactionDate, eaAsset.AssetNo, xContacts.ContactFirstName, xContacts.ContactLastName, eaTransactionTypes.TransactionTypeDescription FROM eaTransaction INNER JOIN eaAsset ON eaTransaction.AssetID = eaAsset.AssetID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID WHERE (eaAsset.AssetNo Like @AssetNo) And (eaTransactionTypes.TransactionTypeDescription Like @TransactionTypeDescription) ORDER BY eaTransaction.TransactionDate DESC"

    Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

    SqlCommand.Parameters.AddWithValue("@AssetNo", strAssetNo)
    SqlCommand.Parameters.AddWithValue("@TransactionTypeDescription", "Check Out")

    Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

    ' TOP (1) with a descending date sort returns at most one row, so this loop runs at most once.
    Do While SqlReader.Read
      LastCheckOutDetails = SqlReader("ContactFirstName") & " " & SqlReader("ContactLastName") & ": " & Format(SqlReader("TransactionDate"), "dd/MM/yyyy HH:mm:ss")
    Loop

    SqlReader.Close()
    Return LastCheckOutDetails

  End Function

  Friend Shared Function GetFrequency(ByVal SqlConnection As SqlConnection, ByVal strContactCode As String) As Integer

    ' The window starts at midnight of the calendar day that was 13 hours ago and ends at 23:59:59
    ' today. For example, run at 10:00, 13 hours earlier falls on the previous day, so the window
    ' covers yesterday and today; run at 15:00, it covers only today. Style 102 tells SQL Server
    ' to read the yyyy-MM-dd text as a date.
    Dim strSQL As String = "SELECT eaTransaction.ContactID, eaTransaction.TransactionDate FROM eaTransaction INNER JOIN eaTransactionTypes ON eaTransaction.TransactionTypeID = eaTransactionTypes.TransactionTypeID INNER JOIN xContacts ON eaTransaction.ContactID = xContacts.ContactID WHERE (eaTransaction.TransactionDate BETWEEN CONVERT(DATETIME, '" & Format(Now.AddHours(-13), "yyyy-MM-dd") & " 00:00:00', 102) AND CONVERT(DATETIME, '" & Format(Now, "yyyy-MM-dd") & " 23:59:59', 102)) AND (eaTransactionTypes.TransactionTypeDescription = N'Check Out') AND (xContacts.ContactCode LIKE @ContactCode) ORDER BY eaTransaction.TransactionDate"
    Dim sqlCommandDR As New SqlCommand(strSQL, SqlConnection)

    sqlCommandDR.Parameters.AddWithValue("@ContactCode", strContactCode).Value = strContactCode

    Dim dsTransactions As New DataSet

    Dim daTransactions As New SqlDataAdapter(sqlCommandDR)

    daTransactions.Fill(dsTransactions, "eaTransaction")

    For Each drRow As DataRow In dsTransactions.Tables(0).Rows
      Dim dsRowValue As Date = CType(drRow("TransactionDate"), Date)
    Next

  End Function
#End Region

  ''' <summary>
  ''' Returns the newest TransactionDate for the asset as text, or an empty string when the asset
  ''' has no transactions. The Date value is converted to String implicitly, so the text follows the
  ''' current culture's date format.
  ''' </summary>
  Friend Shared Function GetLastTransactionDate(ByVal SqlConnection As SqlConnection, ByVal lngAssetID As Long) As String
    Dim GetLastCheckDate As String = ""
    Dim strSQL As String
    strSQL = "Select TOP (1) TransactionDate FROM eaTransaction WHERE(AssetID = @AssetID) ORDER BY TransactionDate DESC, AssetID"

    Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

    SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

    Using SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

    Do While SqlReader.Read
      GetLastCheckDate = SqlReader("TransactionDate")
    Loop

    SqlReader.Close()
    End Using
    Return GetLastCheckDate

  End Function

  ''' <summary>
  ''' Returns "date - comments" for the asset's newest transaction, or an empty string when there is
  ''' none. The date part uses the current culture's formatting, because it comes from an implicit
  ''' conversion during concatenation.
  ''' </summary>
  Friend Shared Function GetLastInfo(ByVal SqlConnection As SqlConnection, ByVal lngAssetID As Long) As String
    Dim GetLastCheckDate As String = ""
    Dim strSQL As String
    strSQL = "Select TOP (1) TransactionDate, TransactionComments FROM eaTransaction WHERE(AssetID = @AssetID) ORDER BY TransactionDate DESC, AssetID"

    Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

    SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

    Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

    Do While SqlReader.Read
      GetLastCheckDate = SqlReader("TransactionDate") & " - " & SqlReader("TransactionComments")
    Loop

    SqlReader.Close()
    Return GetLastCheckDate

  End Function

  ''' <summary>
  ''' Reads the newest TransactionDate across the whole table on its own connection. If the table is
  ''' empty, the loop never assigns a value, and the result is the default DateTime (01/01/0001
  ''' 00:00:00).
  ''' </summary>
  Friend Shared Function GetLastTransactionDate() As DateTime
    Dim GetLastCheckDate As DateTime
    Dim strSQL As String
    strSQL = "Select TOP (1) TransactionDate FROM eaTransaction ORDER BY TransactionDate DESC"

    Using SqlConnection = New SqlClient.SqlConnection(gConnectionString)

      Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

      SqlConnection.Open()

      Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

      Do While SqlReader.Read
        GetLastCheckDate = SqlReader(0)
      Loop

      SqlReader.Close()
      SqlConnection.Close()
    End Using

    Return GetLastCheckDate
  End Function

  ''' <summary>
  ''' Moves every transaction from lngAssetID to lngNewAssetID in one statement. It runs on the
  ''' caller's open connection without a transaction, so it commits immediately and cannot be part
  ''' of a larger unit of work. If the old ID has no rows, nothing changes.
  ''' </summary>
  Friend Shared Sub UpdateAssetID(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetID As Long, ByVal lngNewAssetID As Long)

    Dim strSQL As String = "UPDATE eaTransaction Set AssetID = @NewAssetID WHERE(AssetID = @AssetID)"

    Using SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
      SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
      SqlCommand.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
      SqlCommand.ExecuteNonQuery()
    End Using

  End Sub

  ''' <summary>
  ''' Finds the newest transaction whose comments contain "Move To" and that left the given
  ''' location, and returns its date. When there is no such transaction, the result stays Nothing,
  ''' which is DateTime.MinValue.
  ''' </summary>
  Friend Shared Function GetReturnDate(ByVal lngLocationFromID As Long) As DateTime
    Dim strSQL As String
    Dim dtReturnDate As DateTime = Nothing

    ' The "%Move To%" pattern matches the phrase anywhere in TransactionComments. Whether case
    ' matters depends on the column's collation, not on this code.
    strSQL = "Select TOP (1) TransactionDate FROM eaTransaction WHERE (TransactionLocationFromID = @TransactionLocationFromID) And (TransactionComments Like N'%Move To%') ORDER BY TransactionDate DESC"

    Using SqlConnection = New SqlClient.SqlConnection(gConnectionString)
      Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

      SqlConnection.Open()

      SqlCommand.Parameters.AddWithValue("@TransactionLocationFromID", lngLocationFromID).Value = lngLocationFromID

      Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

      Do While SqlReader.Read
        dtReturnDate = SqlReader(0)
      Loop

      SqlReader.Close()
      SqlConnection.Close()
    End Using

    Return dtReturnDate

  End Function

  ''' <summary>
  ''' Returns the ID of the newest "Move To" transaction that took this asset to this location, or 0
  ''' when there is none. A caller can therefore test the result against 0 to learn whether such a
  ''' move exists.
  ''' </summary>
  Friend Shared Function CheckTransaction(ByVal lngAssetID As Long, ByVal lngLocationID As Long) As Long
    Dim strSQL As String
    Dim lngTransactionID As Long = 0

    strSQL = "SELECT TOP (1) TransactionID FROM eaTransaction WHERE (TransactionLocationToID = @TransactionLocationToID) AND (AssetID = @AssetID) AND (TransactionComments LIKE N'%Move To%') ORDER BY TransactionDate DESC"

    Using SqlConnection = New SqlClient.SqlConnection(gConnectionString)
      Dim SqlCommand As New SqlCommand(strSQL, SqlConnection)

      SqlConnection.Open()

      SqlCommand.Parameters.AddWithValue("@TransactionLocationToID", lngLocationID).Value = lngLocationID
      SqlCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID

      Dim SqlReader As SqlDataReader = SqlCommand.ExecuteReader()

      Do While SqlReader.Read
        ' The reader value is converted implicitly to Long; TransactionID holds the key that the
        ' Delete and GetRecord methods take as Long.
        lngTransactionID = SqlReader(0)
      Loop

      SqlReader.Close()
      SqlConnection.Close()
    End Using

    Return lngTransactionID

  End Function


End Class
