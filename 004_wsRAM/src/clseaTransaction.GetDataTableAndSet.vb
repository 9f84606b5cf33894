Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaTransaction


#Region "Public Shared Method GetDataTable() As DataTable"

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object that contains all the records in the eaTransaction table.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <returns>A <see cref="DataTable"/> object with all the records.</returns>
  ''' <remarks>This is the DataTable overload of the GetDataSet method.</remarks>
  ''' <exception cref="System.ApplicationException">
  ''' If an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTableSort(strOrderBy As String) As DataTable

    ' Returns every row of eaTransaction in the order given by strOrderBy, as a DataTable named
    ' "eaTransaction".
    Dim dtb As DataTable

    Try

      ' strOrderBy is inserted as SQL text exactly as given, for example "[TransactionDate] DESC".
      ' An empty value leaves out the ORDER BY.
      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cnn As New SqlConnection(gConnectionString)

        ' The connection is opened before Fill. Fill leaves an already open connection open, and
        ' the Using block closes it on every path, including exceptions.
        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            ' When no row matches, Fill still adds the columns from the result schema, so the
            ' caller gets an empty table with columns, not Nothing.
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' Rethrown as is, so a thread abort is not reported as a database error.
      Throw
    Catch ex As Exception
      ' The original exception is kept as InnerException, and its message is appended here.
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    ' Every Catch branch throws, so this line is reached only after Fill succeeded, and dtb is
    ' never Nothing here.
    Return dtb

  End Function


  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataTable"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable

    Dim dtb As DataTable

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      ' There are eighteen columns, and the DataTable columns follow this order. Every overload
      ' repeats the same list, so a column change must be made in all of them.
      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        ' This check throws inside the Try, so the Catch below wraps it again. The caller gets an
        ' ApplicationException whose message begins "clseaTransaction.GetDataTable: Error
        ' retrieving data from table" and ends with this text. No query is run. Only the first
        ' character is checked.
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' The parameter name doubles as the column name. "@AssetID" becomes "[AssetID] =
        ' @AssetID". Trim removes every '@' at either end, so the rest of the name must match a
        ' column of eaTransaction exactly. Otherwise the server rejects the statement and the
        ' error surfaces as ApplicationException.
        lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
      Next

      ' Conditions are joined with AND. For example, @AssetID and @UserID give " WHERE [AssetID] =
      ' @AssetID AND [UserID] = @UserID". With no parameters no WHERE is added and every row is
      ' returned.
      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' The caller's SqlParameter objects join this command's collection. ADO.NET will not add
          ' a parameter that another collection already holds, so pass new parameter objects on
          ' each call.
          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataTable"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

    Dim dtb As DataTable

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      ' Same rule as in GetDataTable(ParamArray): a name without '@' stops the call before any
      ' query runs.
      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' Column name is the parameter name without '@'; equality only.
        lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      ' ORDER BY must follow the WHERE clause. strOrderBy is inserted as SQL text exactly as
      ' given, for example "[TransactionDate] DESC, [TransactionID]". Empty text leaves it out;
      ' invalid text makes the statement fail, and the failure is reported as ApplicationException.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' Pass new SqlParameter objects each call; a parameter already held by another command's
          ' collection is refused.
          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' If the value type is String, the condition is "LIKE" parameter.Value, otherwise "=" parameter.Value.
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataTable"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable

    Dim dtb As DataTable

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      ' Same '@' rule and column-name mapping as the equality overloads; only the operator
      ' differs.
      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' The choice depends on the .NET type of Value, not on SqlDbType. Any wildcards must be in
        ' the value itself: "PO-1%" matches "PO-100", while a value with no wildcard matches only
        ' that whole text. A DBNull value is not a String, so it gets "=". "= NULL" matches no
        ' rows under the default ANSI_NULLS setting.
        If TypeOf (objParam.Value) Is String Then
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] LIKE " & objParam.ParameterName)
        Else
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
        End If
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' Pass new SqlParameter objects each call; a parameter already held by another command's
          ' collection is refused.
          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' If the value type is String, the condition is "LIKE" parameter.Value, otherwise "=" parameter.Value.
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataTable"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

    Dim dtb As DataTable

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' String values get LIKE and must carry their own wildcards, such as "%Lap%". All other
        ' values, DBNull included, get "=".
        If TypeOf (objParam.Value) Is String Then
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] LIKE " & objParam.ParameterName)
        Else
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
        End If
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      ' The sort text comes after the WHERE clause and is inserted as given. Empty text leaves it
      ' out; invalid text fails and is reported as ApplicationException.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' Pass new SqlParameter objects each call; a parameter already held by another command's
          ' collection is refused.
          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

#End Region

#Region "Public Shared Method GetDataTable() As DataTable, Overload for Single Row"

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the record in the eaTransaction table<para/>
  ''' whose TransactionID field matches the <paramref name="lngTransactionID"/> value.<para/>
  ''' </summary>
  ''' <param name="lngTransactionID">The value for the TransactionID match.</param>
  ''' <returns>A <see cref="DataTable"/> object. It will have a record if a match was found, or be empty if not.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTable(ByVal lngTransactionID As Long) As DataTable

    Dim dtb As DataTable

    Try

      ' The parameter name below must match the @TransactionID placeholder in this text.
      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' AddWithValue with a Long sends the value as bigint.
          cmd.Parameters.AddWithValue("@TransactionID", lngTransactionID)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            ' No match gives an empty table that still has its columns.
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

  ''' <summary>
  ''' Obtains a <see cref="DataTable"/> object with the record in the eaTransaction table<para/>
  ''' whose TransactionID field matches the <paramref name="lngTransactionID"/> value.<para/>
  ''' </summary>
  ''' <param name="lngTransactionID">The value for the TransactionID match.</param>
  ''' <returns>A <see cref="DataTable"/> object. It will have a record if a match was found, or be empty if not.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngTransactionID As Long) As DataTable

    Dim dtb As DataTable

    Try

      ' The sort applies only to the rows that share the requested TransactionID, so it changes
      ' the result only when more than one row has that number.
      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' The name must match the @TransactionID placeholder in strSelect.
          cmd.Parameters.AddWithValue("@TransactionID", lngTransactionID)

          Using da As New SqlDataAdapter(cmd)

            dtb = New DataTable("eaTransaction")
            da.Fill(dtb)

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataTable: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dtb

  End Function

#End Region


#Region "Public Sub Shared GetDataSet() As DataSet, Get All Records"

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object that contains all the records in the eaTransaction table.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <returns>A <see cref="DataSet"/> object with all the records.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSet() As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            ' Fill creates a table named "eaTransaction" inside the set. Read it with
            ' dts.Tables("eaTransaction").
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' The original exception is kept as InnerException.
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object that contains all the records in the eaTransaction table.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <returns>A <see cref="DataSet"/> object with all the records.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSetSort(strOrderBy As String) As DataSet

    Dim dts As DataSet

    Try

      ' strOrderBy is inserted as SQL text exactly as given. An empty value leaves out the ORDER
      ' BY.
      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

#End Region

#Region "Public Shared Sub GetDataSet with SqlParameters"

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataSet"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' "@UserID" gives "[UserID] = @UserID". With no parameters every row is returned.
        lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' Pass new SqlParameter objects each call; a parameter already held by another command's
          ' collection is refused.
          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataSet"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      ' The sort text comes after the WHERE clause and is inserted as given.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

#End Region

#Region "Public Shared Sub GetDataSet with SqlParameters, Like"

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".<para/>
  ''' If the value type is String, the condition is "LIKE" parameter.Value, otherwise "=" parameter.Value.
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataSet"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' A String value gets LIKE with the caller's wildcards; any other value, DBNull included,
        ' gets "=".
        If TypeOf (objParam.Value) Is String Then
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] LIKE " & objParam.ParameterName)
        Else
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
        End If
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object with the fields and records in the eaTransaction table<para/>
  ''' that satisfy the WHERE condition.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".<para/>
  ''' If the value type is String, the condition is "LIKE" parameter.Value, otherwise "=" parameter.Value.
  ''' </summary>
  ''' <param name="aspParams"><see cref="SqlParameter"/> array with the parameters and values for the WHERE condition.</param>
  ''' <returns>A <see cref="DataSet"/> object.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String
      Dim lstFields As New List(Of String)

      strSelect = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

      For Each objParam As SqlParameter In aspParams
        If Not objParam.ParameterName.StartsWith("@") Then Throw New ApplicationException(
          "Parameter name missing leading '@'. Parameter: " & objParam.ParameterName)
        ' Wildcards must be in the string value; a value with none matches only that whole text.
        If TypeOf (objParam.Value) Is String Then
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] LIKE " & objParam.ParameterName)
        Else
          lstFields.Add("[" & objParam.ParameterName.Trim(New System.Char() {"@"c}) & "] = " & objParam.ParameterName)
        End If
      Next

      If lstFields.Count > 0 Then strSelect &= " WHERE " & Join(lstFields.ToArray, " AND ")

      ' The sort text comes after the WHERE clause and is inserted as given.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSelect &= " ORDER BY " & strOrderBy

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          cmd.Parameters.AddRange(aspParams)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

#End Region

#Region "Public Shared Sub GetDataSet with Single Row"

  ''' <summary>
  ''' Obtains a new <see cref="DataSet"/> object with the record in the eaTransaction table<para/>
  ''' whose TransactionID field matches the <paramref name="lngTransactionID"/> value.<para/>
  ''' The <see cref="DataTable"/> has the name "eaTransaction".
  ''' </summary>
  ''' <param name="lngTransactionID">The value for the TransactionID match.</param>
  ''' <returns>A <see cref="DataSet"/> object. It will have a record if a match was found, or be empty if not.</returns>
  ''' <exception cref="System.ApplicationException">
  ''' Thrown if an error occurs while reading from the database. The actual <see cref="Exception"/> error is given in the Message property.
  ''' </exception>
  Friend Shared Overloads Function GetDataSet(ByVal lngTransactionID As Long) As DataSet

    Dim dts As DataSet

    Try

      Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

      Using cnn As New SqlConnection(gConnectionString)

        cnn.Open()

        Using cmd As New SqlCommand(strSelect, cnn)

          ' The value is sent as bigint under the name used in strSelect.
          cmd.Parameters.AddWithValue("@TransactionID", lngTransactionID)

          Using da As New SqlDataAdapter(cmd)

            dts = New DataSet()
            ' No match gives a set holding one empty "eaTransaction" table.
            da.Fill(dts, "eaTransaction")

          End Using

        End Using

        cnn.Close()

      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New System.ApplicationException("clseaTransaction.GetDataSet: " & _
        "Error retrieving data from table ""eaTransaction"": " _
        & ex.Message, ex)
    End Try

    Return dts

  End Function

#End Region

End Class
