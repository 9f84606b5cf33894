#Region " Imports "

Imports System.Data.SqlClient

#End Region

Partial Friend NotInheritable Class clseaTransaction

#Region " Public Methods "

  ''' <summary>
  ''' Overwrites every data column of the row whose TransactionID matches, on a connection it opens
  ''' from gConnectionString and closes itself. The two nullable flags are the only arguments mapped
  ''' to NULL: an empty Nullable(Of Boolean) is sent as DBNull, so passing Nothing for
  ''' blnTransactionIsCost writes NULL rather than False. String arguments are passed through as
  ''' given, with no DBNull mapping. If no row has the ID, the UPDATE affects zero rows and the
  ''' method returns normally, because the count from ExecuteNonQuery is not checked.
  ''' </summary>
  Friend Shared Sub Update(lngTransactionID As Long, dtTransactionDate As Date, lngTransactionLocationToID As Long, lngTransactionLocationFromID As Long, lngAssetID As Long, lngUserID As Long, lngReasonID As Long, strTransactionComments As String, lngTransactionTypeID As Long, strTransactionPO As String, strTransactionInvoice As String, intTransactionAssignedTo As Integer, intTransactionCost As Integer, strTransactionAssignedType As String, lngContactID As Long, blnTransactionIsCurrent As Boolean, blnTransactionIsCost? As Boolean, blnTransactionIsUpdated? As Boolean)
    Try
      ' The parameters added below must supply every @name in this text. SQL Server matches them
      ' by name, so the order they are added in does not matter. Adding a column means adding it
      ' here and adding a matching Parameters.Add line.
      Const cCommandText As String = "UPDATE [eaTransaction]" &
        " SET" &
        " [TransactionDate] = @TransactionDate," &
        " [TransactionLocationToID] = @TransactionLocationToID," &
        " [TransactionLocationFromID] = @TransactionLocationFromID," &
        " [AssetID] = @AssetID," &
        " [UserID] = @UserID," &
        " [ReasonID] = @ReasonID," &
        " [TransactionComments] = @TransactionComments," &
        " [TransactionTypeID] = @TransactionTypeID," &
        " [TransactionPO] = @TransactionPO," &
        " [TransactionInvoice] = @TransactionInvoice," &
        " [TransactionAssignedTo] = @TransactionAssignedTo," &
        " [TransactionCost] = @TransactionCost," &
        " [TransactionAssignedType] = @TransactionAssignedType," &
        " [ContactID] = @ContactID," &
        " [TransactionIsCurrent] = @TransactionIsCurrent," &
        " [TransactionIsCost] = @TransactionIsCost," &
        " [TransactionIsUpdated] = @TransactionIsUpdated" &
        " WHERE [TransactionID] = @TransactionID"

      Using cnDatabase As New SqlConnection(gConnectionString)

        ' Open must come before ExecuteNonQuery. A failure to connect is caught below and rethrown
        ' as an ApplicationException.
        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          '  Add the parameters.
          cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
          cmdToExecute.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
          cmdToExecute.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
          cmdToExecute.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
          cmdToExecute.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
          cmdToExecute.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
          cmdToExecute.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
          cmdToExecute.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
          cmdToExecute.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
          cmdToExecute.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
          cmdToExecute.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
          cmdToExecute.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
          cmdToExecute.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
          cmdToExecute.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
          cmdToExecute.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
          cmdToExecute.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
          ' HasValue = False covers a Nothing argument. The Else branch assigns the boxed Boolean,
          ' so True or False is stored as bit 1 or 0.
          If blnTransactionIsCost.HasValue = False Then
            cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = System.DBNull.Value
          Else
            cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
          End If
          If blnTransactionIsUpdated.HasValue = False Then
            cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = System.DBNull.Value
          Else
            cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
          End If

          ' Execute the command.
          cmdToExecute.ExecuteNonQuery()

        End Using

        ' Close here runs only on success. On an exception, disposal at End Using still releases
        ' the connection.
        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' ThreadAbortException is rethrown as it is, so a thread abort is not turned into an
      ' ApplicationException by the general Catch below.
      Throw
    Catch ex As Exception
      ' Any other error, such as a SqlException from a constraint violation or an unreachable
      ' server, is wrapped. Callers get the original through InnerException, and its message is
      ' appended after the prefix.
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try

  End Sub

  Friend Shared Sub Update(lngTransactionID As Long, ParamArray aspParams As SqlParameter())
    Dim cCommandText As String
    Dim lstUpdateColumns As New List(Of String)

    Try
      For Each spCurrent As SqlParameter In aspParams
        ' A name without '@' throws here. The throw sits inside the Try, so the caller sees it
        ' wrapped by the Catch below as "clseaTransaction.Update: Error updating record in table
        ' "eaTransaction": Parameter name missing leading '@'. ..."
        If spCurrent.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        Else
          ' TrimStart removes every leading '@' character. The square brackets let a column name
          ' that is a reserved word pass as an identifier.
          lstUpdateColumns.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
        End If
      Next

      ' With an empty aspParams the SET list is empty and the text is not valid SQL. The server's
      ' syntax error then comes back wrapped in an ApplicationException.
      cCommandText = "UPDATE [eaTransaction]" &
          " SET " & String.Join(", ", lstUpdateColumns.ToArray()) &
          " WHERE [TransactionID] = @TransactionID"

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          ' Add the parameters.
          cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
          ' AddRange attaches the caller's SqlParameter objects themselves. ADO.NET refuses to add
          ' a parameter that already belongs to another command's collection, so each call needs
          ' fresh SqlParameter instances.
          cmdToExecute.Parameters.AddRange(aspParams)

          ' Execute the command.
          cmdToExecute.ExecuteNonQuery()

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Performs the same full-row overwrite as the first Update, but on scConnection, which the
  ''' caller owns. The connection must already be open, because this method neither opens nor closes
  ''' it, so several calls can share one connection. A closed connection makes ExecuteNonQuery fail,
  ''' and that failure reaches the caller as the wrapped ApplicationException.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, lngTransactionID As Long, dtTransactionDate As Date, lngTransactionLocationToID As Long, lngTransactionLocationFromID As Long, lngAssetID As Long, lngUserID As Long, lngReasonID As Long, strTransactionComments As String, lngTransactionTypeID As Long, strTransactionPO As String, strTransactionInvoice As String, intTransactionAssignedTo As Integer, intTransactionCost As Integer, strTransactionAssignedType As String, lngContactID As Long, blnTransactionIsCurrent As Boolean, blnTransactionIsCost? As Boolean, blnTransactionIsUpdated? As Boolean)
    Try
      Const cCommandText As String = "UPDATE [eaTransaction]" &
        " SET" &
        " [TransactionDate] = @TransactionDate," &
        " [TransactionLocationToID] = @TransactionLocationToID," &
        " [TransactionLocationFromID] = @TransactionLocationFromID," &
        " [AssetID] = @AssetID," &
        " [UserID] = @UserID," &
        " [ReasonID] = @ReasonID," &
        " [TransactionComments] = @TransactionComments," &
        " [TransactionTypeID] = @TransactionTypeID," &
        " [TransactionPO] = @TransactionPO," &
        " [TransactionInvoice] = @TransactionInvoice," &
        " [TransactionAssignedTo] = @TransactionAssignedTo," &
        " [TransactionCost] = @TransactionCost," &
        " [TransactionAssignedType] = @TransactionAssignedType," &
        " [ContactID] = @ContactID," &
        " [TransactionIsCurrent] = @TransactionIsCurrent," &
        " [TransactionIsCost] = @TransactionIsCost," &
        " [TransactionIsUpdated] = @TransactionIsUpdated" &
        " WHERE [TransactionID] = @TransactionID"

      ' End Using disposes only the command; scConnection stays open for the caller.
      Using cmdToExecute As New SqlCommand(cCommandText, scConnection)

        '  Add the parameters.
        cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
        cmdToExecute.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
        cmdToExecute.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
        cmdToExecute.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
        cmdToExecute.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
        cmdToExecute.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
        cmdToExecute.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
        cmdToExecute.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
        cmdToExecute.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
        cmdToExecute.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
        cmdToExecute.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
        cmdToExecute.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
        cmdToExecute.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
        cmdToExecute.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
        cmdToExecute.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
        cmdToExecute.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
        ' The same NULL rule applies as in the self-connecting overload: an empty flag is written
        ' as NULL.
        If blnTransactionIsCost.HasValue = False Then
          cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
        End If
        If blnTransactionIsUpdated.HasValue = False Then
          cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
        End If

        ' Execute the command.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try

  End Sub

  Friend Shared Sub Update(scConnection As SqlConnection, lngTransactionID As Long, ParamArray aspParams As SqlParameter())
    Dim cCommandText As String
    Dim lstUpdateColumns As New List(Of String)

    Try
      For Each spCurrent As SqlParameter In aspParams
        If spCurrent.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        Else
          lstUpdateColumns.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
        End If
      Next

      cCommandText = "UPDATE [eaTransaction]" &
          " SET " & String.Join(", ", lstUpdateColumns.ToArray()) &
          " WHERE [TransactionID] = @TransactionID"

      Using cmdToExecute As New SqlCommand(cCommandText, scConnection)

        ' Add the parameters.
        cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
        cmdToExecute.Parameters.AddRange(aspParams)

        ' Execute the command.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Performs the full-row overwrite inside stTransaction on scConnection. SqlClient requires a
  ''' command on a connection with a pending local transaction to carry that transaction, so passing
  ''' it to the SqlCommand constructor is what lets this statement run among the caller's other
  ''' statements. The change becomes permanent, or is undone, only when the caller commits or rolls
  ''' back stTransaction. Neither the connection nor the transaction is closed or ended here.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngTransactionID As Long, dtTransactionDate As Date, lngTransactionLocationToID As Long, lngTransactionLocationFromID As Long, lngAssetID As Long, lngUserID As Long, lngReasonID As Long, strTransactionComments As String, lngTransactionTypeID As Long, strTransactionPO As String, strTransactionInvoice As String, intTransactionAssignedTo As Integer, intTransactionCost As Integer, strTransactionAssignedType As String, lngContactID As Long, blnTransactionIsCurrent As Boolean, blnTransactionIsCost? As Boolean, blnTransactionIsUpdated? As Boolean)
    Try
      Const cCommandText As String = "UPDATE [eaTransaction]" &
        " SET" &
        " [TransactionDate] = @TransactionDate," &
        " [TransactionLocationToID] = @TransactionLocationToID," &
        " [TransactionLocationFromID] = @TransactionLocationFromID," &
        " [AssetID] = @AssetID," &
        " [UserID] = @UserID," &
        " [ReasonID] = @ReasonID," &
        " [TransactionComments] = @TransactionComments," &
        " [TransactionTypeID] = @TransactionTypeID," &
        " [TransactionPO] = @TransactionPO," &
        " [TransactionInvoice] = @TransactionInvoice," &
        " [TransactionAssignedTo] = @TransactionAssignedTo," &
        " [TransactionCost] = @TransactionCost," &
        " [TransactionAssignedType] = @TransactionAssignedType," &
        " [ContactID] = @ContactID," &
        " [TransactionIsCurrent] = @TransactionIsCurrent," &
        " [TransactionIsCost] = @TransactionIsCost," &
        " [TransactionIsUpdated] = @TransactionIsUpdated" &
        " WHERE [TransactionID] = @TransactionID"

      ' stTransaction must belong to scConnection and still be pending. Otherwise ExecuteNonQuery
      ' throws, and the caller receives the error wrapped.
      Using cmdToExecute As New SqlCommand(cCommandText, scConnection, stTransaction)

        '  Add the parameters.
        cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
        cmdToExecute.Parameters.Add("@TransactionDate", SqlDbType.DateTime).Value = dtTransactionDate
        cmdToExecute.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt).Value = lngTransactionLocationToID
        cmdToExecute.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt).Value = lngTransactionLocationFromID
        cmdToExecute.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
        cmdToExecute.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
        cmdToExecute.Parameters.Add("@ReasonID", SqlDbType.BigInt).Value = lngReasonID
        cmdToExecute.Parameters.Add("@TransactionComments", SqlDbType.NVarChar).Value = strTransactionComments
        cmdToExecute.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt).Value = lngTransactionTypeID
        cmdToExecute.Parameters.Add("@TransactionPO", SqlDbType.NVarChar).Value = strTransactionPO
        cmdToExecute.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar).Value = strTransactionInvoice
        cmdToExecute.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int).Value = intTransactionAssignedTo
        cmdToExecute.Parameters.Add("@TransactionCost", SqlDbType.Int).Value = intTransactionCost
        cmdToExecute.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar).Value = strTransactionAssignedType
        cmdToExecute.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
        cmdToExecute.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit).Value = blnTransactionIsCurrent
        If blnTransactionIsCost.HasValue = False Then
          cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          cmdToExecute.Parameters.Add("@TransactionIsCost", SqlDbType.Bit).Value = blnTransactionIsCost
        End If
        If blnTransactionIsUpdated.HasValue = False Then
          cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = System.DBNull.Value
        Else
          cmdToExecute.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit).Value = blnTransactionIsUpdated
        End If

        ' Execute the command.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Wrapping the exception does not roll back stTransaction. After catching it, the caller
      ' decides whether to roll back.
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try

  End Sub

  ''' <summary>
  ''' Performs a column-subset update enlisted in stTransaction on scConnection. It builds SET the
  ''' same way as the other ParamArray overloads and follows the same transaction rules as the
  ''' full-row transactional overload.
  ''' </summary>
  Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngTransactionID As Long, ParamArray aspParams As SqlParameter())
    Dim cCommandText As String
    Dim lstUpdateColumns As New List(Of String)

    Try
      For Each spCurrent As SqlParameter In aspParams
        If spCurrent.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        Else
          lstUpdateColumns.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
        End If
      Next

      cCommandText = "UPDATE [eaTransaction]" &
          " SET " & String.Join(", ", lstUpdateColumns.ToArray()) &
          " WHERE [TransactionID] = @TransactionID"

      Using cmdToExecute As New SqlCommand(cCommandText, scConnection, stTransaction)

        ' Add the parameters.
        cmdToExecute.Parameters.Add("@TransactionID", SqlDbType.BigInt).Value = lngTransactionID
        cmdToExecute.Parameters.AddRange(aspParams)

        ' Execute the command.
        cmdToExecute.ExecuteNonQuery()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.Update: Error updating record in table ""eaTransaction"": " & ex.Message, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Returns the first row of an unfiltered SELECT over the whole table, or Nothing when the table
  ''' is empty. With no ORDER BY, SQL Server decides which row comes first, and every row is read
  ''' into the DataTable before one is picked.
  ''' </summary>
  Friend Shared Overloads Function GetDataRow() As DataRow
    Dim drFindRow As DataRow = Nothing

    Try
      Const cCommandText As String = "SELECT" &
        " [TransactionID]," &
        " [TransactionDate]," &
        " [TransactionLocationToID]," &
        " [TransactionLocationFromID]," &
        " [AssetID]," &
        " [UserID]," &
        " [ReasonID]," &
        " [TransactionComments]," &
        " [TransactionTypeID]," &
        " [TransactionPO]," &
        " [TransactionInvoice]," &
        " [TransactionAssignedTo]," &
        " [TransactionCost]," &
        " [TransactionAssignedType]," &
        " [ContactID]," &
        " [TransactionIsCurrent]," &
        " [TransactionIsCost]," &
        " [TransactionIsUpdated]" &
        " FROM [eaTransaction]"

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          ' The adapter runs the command on the already open cnDatabase. Fill leaves a connection
          ' that was open before the call open, so the Close below still releases it.
          Using daToFill As New SqlDataAdapter(cmdToExecute)

            Using dtToFill As New DataTable("eaTransaction")

              daToFill.Fill(dtToFill)

              ' A row count of zero leaves drFindRow as Nothing, so callers must check for Nothing
              ' rather than expect an exception.
              If dtToFill.Rows.Count > 0 Then
                drFindRow = dtToFill.Rows(0)
              End If

            End Using

          End Using

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return (drFindRow)
  End Function

  Friend Shared Overloads Function GetDataRow(ParamArray aspParams As SqlParameter()) As DataRow
    Dim drFindRow As DataRow = Nothing

    Try
      Dim cCommandText As String
      Dim lstWhereColumns As New List(Of String)

      cCommandText = "SELECT" &
          " [TransactionID]," &
          " [TransactionDate]," &
          " [TransactionLocationToID]," &
          " [TransactionLocationFromID]," &
          " [AssetID]," &
          " [UserID]," &
          " [ReasonID]," &
          " [TransactionComments]," &
          " [TransactionTypeID]," &
          " [TransactionPO]," &
          " [TransactionInvoice]," &
          " [TransactionAssignedTo]," &
          " [TransactionCost]," &
          " [TransactionAssignedType]," &
          " [ContactID]," &
          " [TransactionIsCurrent]," &
          " [TransactionIsCost]," &
          " [TransactionIsUpdated]" &
          " FROM [eaTransaction]"

      For Each spCurrent As SqlParameter In aspParams
        If spCurrent.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        Else
          ' Trim strips '@' from both ends of the name, whereas the Update overloads use
          ' TrimStart. For an ordinary name such as "@AssetID", both give "AssetID".
          lstWhereColumns.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
        End If
      Next
      If lstWhereColumns.Count > 0 Then
        ' Join here is the Visual Basic Strings.Join, which takes the array first and the
        ' separator second.
        cCommandText = cCommandText & " WHERE " & Join(lstWhereColumns.ToArray(), " AND ")
      End If

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          ' The parameter objects named in the WHERE text are attached here, so their types and
          ' values decide each comparison. Under SQL Server's default ANSI_NULLS setting, a DBNull
          ' value compared with = matches no rows.
          cmdToExecute.Parameters.AddRange(aspParams)

          Using daToFill As New SqlDataAdapter(cmdToExecute)

            Using dtToFill As New DataTable("eaTransaction")

              daToFill.Fill(dtToFill)

              If dtToFill.Rows.Count > 0 Then
                drFindRow = dtToFill.Rows(0)
              End If

            End Using

          End Using

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return (drFindRow)
  End Function

  Friend Shared Function GetDataRowLike(ParamArray aspParams As SqlParameter()) As DataRow
    Dim drFindRow As DataRow = Nothing

    Try
      Dim cCommandText As String
      Dim lstWhereColumns As New List(Of String)

      cCommandText = "SELECT" &
          " [TransactionID]," &
          " [TransactionDate]," &
          " [TransactionLocationToID]," &
          " [TransactionLocationFromID]," &
          " [AssetID]," &
          " [UserID]," &
          " [ReasonID]," &
          " [TransactionComments]," &
          " [TransactionTypeID]," &
          " [TransactionPO]," &
          " [TransactionInvoice]," &
          " [TransactionAssignedTo]," &
          " [TransactionCost]," &
          " [TransactionAssignedType]," &
          " [ContactID]," &
          " [TransactionIsCurrent]," &
          " [TransactionIsCost]," &
          " [TransactionIsUpdated]" &
          " FROM [eaTransaction]"

      For Each spCurrent As SqlParameter In aspParams
        If spCurrent.ParameterName.StartsWith("@") = False Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
        Else
          ' The test looks at the runtime type of Value, not at the SqlDbType. A parameter typed
          ' NVarChar but holding a non-string value, or Nothing, falls to the = branch.
          If TypeOf spCurrent.Value Is String Then
            lstWhereColumns.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
          Else
            lstWhereColumns.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
          End If
        End If
      Next
      If lstWhereColumns.Count > 0 Then
        cCommandText = cCommandText & " WHERE " & Join(lstWhereColumns.ToArray(), " AND ")
      End If

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          cmdToExecute.Parameters.AddRange(aspParams)

          Using daToFill As New SqlDataAdapter(cmdToExecute)

            Using dtToFill As New DataTable("eaTransaction")

              daToFill.Fill(dtToFill)

              If dtToFill.Rows.Count > 0 Then
                drFindRow = dtToFill.Rows(0)
              End If

            End Using

          End Using

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return (drFindRow)
  End Function

  ''' <summary>
  ''' Looks up one row by its key and returns it, or returns Nothing when no row has that ID.
  ''' </summary>
  Friend Shared Overloads Function GetDataRow(lngTransactionID As Long) As DataRow
    Dim drFindRow As DataRow = Nothing

    Try
      Const cCommandText As String = "SELECT" &
        " [TransactionID]," &
        " [TransactionDate]," &
        " [TransactionLocationToID]," &
        " [TransactionLocationFromID]," &
        " [AssetID]," &
        " [UserID]," &
        " [ReasonID]," &
        " [TransactionComments]," &
        " [TransactionTypeID]," &
        " [TransactionPO]," &
        " [TransactionInvoice]," &
        " [TransactionAssignedTo]," &
        " [TransactionCost]," &
        " [TransactionAssignedType]," &
        " [ContactID]," &
        " [TransactionIsCurrent]," &
        " [TransactionIsCost]," &
        " [TransactionIsUpdated]" &
        " FROM [eaTransaction]" &
        " WHERE [TransactionID] = @TransactionID"

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          ' AddWithValue infers the SQL type from the Long argument, which maps to bigint. This
          ' matches the explicit SqlDbType.BigInt used for this parameter in the Update overloads.
          cmdToExecute.Parameters.AddWithValue("@TransactionID", lngTransactionID)

          Using daToFill As New SqlDataAdapter(cmdToExecute)

            Using dtToFill As New DataTable("eaTransaction")

              daToFill.Fill(dtToFill)

              If dtToFill.Rows.Count > 0 Then
                drFindRow = dtToFill.Rows(0)
              End If

            End Using

          End Using

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return (drFindRow)
  End Function

  ''' <summary>
  ''' Returns every row, with all eighteen columns, in a DataTable named eaTransaction. An empty
  ''' table gives a DataTable with zero rows, not Nothing. The table is created outside any Using
  ''' block, so it stays usable after return and the caller owns it.
  ''' </summary>
  Friend Shared Overloads Function GetDataTable() As DataTable
    Dim dtFillTable As DataTable

    Try
      Const cCommandText As String = "SELECT" &
        " [TransactionID]," &
        " [TransactionDate]," &
        " [TransactionLocationToID]," &
        " [TransactionLocationFromID]," &
        " [AssetID]," &
        " [UserID]," &
        " [ReasonID]," &
        " [TransactionComments]," &
        " [TransactionTypeID]," &
        " [TransactionPO]," &
        " [TransactionInvoice]," &
        " [TransactionAssignedTo]," &
        " [TransactionCost]," &
        " [TransactionAssignedType]," &
        " [ContactID]," &
        " [TransactionIsCurrent]," &
        " [TransactionIsCost]," &
        " [TransactionIsUpdated]" &
        " FROM [eaTransaction]"

      Using cnDatabase As New SqlConnection(gConnectionString)

        cnDatabase.Open()

        Using cmdToExecute As New SqlCommand(cCommandText, cnDatabase)

          Using daToFill As New SqlDataAdapter(cmdToExecute)

            ' The table is created inside the Try, so if Fill fails no table is returned and the
            ' method throws instead.
            dtFillTable = New DataTable("eaTransaction")
            daToFill.Fill(dtFillTable)

          End Using

        End Using

        cnDatabase.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
    End Try

    Return (dtFillTable)
  End Function

#End Region


End Class
