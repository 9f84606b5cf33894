Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsilnkBookingAsset

#Region " Methods "

  ' Denotes the table name used in this class
  Private Const L_STR_TABLE_NAME As String = "ilnkBookingAsset"

  ' Denotes the columns that may be used to sort the results of this class
  Private Shared ReadOnly L_ARY_COLUMNS As String() = {"lnkBookingAssetID", "AssetInventoryID", "LocationID", "BookingID", "lnkBookingAssetIsActive", "lnkBookingAssetQty", "lnkBookingAssetEnteredBy", "lnkBookingAssetIsConsumable", "lnkBookingReturnQty", "lnkBookingIsCheckedOut", "lnkBookingCheckedOutQty", "InventoryID", "AssetID"}

  ' Builds the ORDER BY list from a sort expression of column names, each optionally followed by ASC or DESC
  Private Shared Function GetOrderByClause(ByVal strOrderBy As String) As String
    ' Items are collected in order so the ORDER BY keeps the caller's sort priority. For example,
    ' "BookingID DESC, AssetID" sorts by BookingID first.
    Dim aryItems As New List(Of String)
    ' A missing sort expression is rejected here. The sort methods have no form without ORDER BY,
    ' so an unsorted query has to use the non-sort overload.
    If strOrderBy Is Nothing Then
      Throw New ApplicationException("Invalid sort expression.")
    End If
    ' Each comma-separated item is checked on its own. An empty item, as in "AssetID,,BookingID"
    ' or a wholly empty string, leaves no parts and throws below.
    For Each strItem As String In strOrderBy.Split(","c)
      ' Any run of spaces, tabs or line breaks separates the column from the direction, so
      ' "BookingID   desc" and "BookingID" followed by a line break and "DESC" both split into two
      ' parts.
      Dim aryParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
      ' Only "column" or "column direction" is accepted. Anything else, such as "BookingID DESC
      ' NULLS" or a bare direction after a comma, is rejected rather than passed to SQL.
      If aryParts.Length < 1 OrElse aryParts.Length > 2 Then
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      Dim strColumn As String = aryParts(0)
      ' One pair of square brackets may be given around the name and is removed before the lookup,
      ' so "[BookingID]" and "BookingID" match the same column. The length check keeps a lone "["
      ' from being treated as bracketed.
      If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
        strColumn = strColumn.Substring(1, strColumn.Length - 2)
      End If
      ' The lookup ignores case, so "bookingid" matches. A name that is not in L_ARY_COLUMNS
      ' throws.
      Dim intIndex As Integer = Array.FindIndex(L_ARY_COLUMNS, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
      If intIndex < 0 Then
        Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
      End If
      Dim strDirection As String = ""
      ' With no direction the item gets none, and SQL Server's default ascending order applies.
      If aryParts.Length = 2 Then
        If String.Equals(aryParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
          strDirection = " ASC"
        ElseIf String.Equals(aryParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
          strDirection = " DESC"
        Else
          Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
      End If
      ' The text written into the SQL is the entry from L_ARY_COLUMNS in its own casing, never the
      ' caller's spelling. For example, "[bookingid] desc" becomes "[BookingID] DESC".
      aryItems.Add("[" & L_ARY_COLUMNS(intIndex) & "]" & strDirection)
    Next
    ' There is always at least one item here, because every empty or invalid item has already
    ' thrown.
    Return Join(aryItems.ToArray, ", ")
  End Function

#Region " GetDataSet "

#Region " GetDataSet, 02. ODS (NO SORT) "

  ' GetDataSet NO SORT but also allowing you to create a REAL DATASET using the &'TABLES ON ANY JOINS'.

  Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    ' Any failure below, including a rejected parameter name, is wrapped in an
    ' ApplicationException whose inner exception holds the original error.
    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        ' The parameter name, without its "@", is used as the column name. Each parameter must
        ' therefore be named "@" plus a column of the table, such as "@BookingID".
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' This yields a condition such as "[BookingID] = @BookingID". Trim removes "@" from both
          ' ends of the name, not only the start.
          aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        ' All conditions must hold together. With no parameters there is no WHERE, and every row
        ' of the table is returned.
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSet = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSet, L_STR_TABLE_NAME)

        End Using
      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' ThreadAbortException is rethrown as it is, so the general handler below does not wrap it
      ' and hide the abort from callers.
      Throw
    Catch ex As Exception
      ' The original exception is kept as InnerException, and its message is appended so the table
      ' name and the cause show together.
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " GetDataSetSort, 03. ODS (YES SORT) "

  ' GetDataSet SORT but also allowing you to create a REAL DATASET using the &'TABLES ON ANY JOINS'.

  Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    ' GetOrderByClause runs inside this Try, so a bad sort expression reaches the caller wrapped
    ' in the ApplicationException below.
    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        ' ORDER BY is appended after this WHERE, because SQL Server requires that order.
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Append the ORDER BY
      strSQL &= " ORDER BY " & GetOrderByClause(strOrderBy)

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSetSort = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSetSort, L_STR_TABLE_NAME)

        End Using
      End Using

    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " Get Datset Like 04A.ODA "

  ' GetDataSet for use by user override NO SORT, allowing for a normal dataset using "LIKE"

  Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' Only parameters whose Value is a String are matched with LIKE. The caller supplies any
          ' % or _ wildcards, and a string with no wildcards matches only the whole value.
          ' Numbers, booleans and other types still use "=".
          If TypeOf spParam.Value Is String Then
            ' For example, @lnkBookingAssetEnteredBy set to "J%" matches every value that starts
            ' with "J".
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
          Else
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          End If
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSetLike = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSetLike, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " Get Datset Like SORT 05A.ODA "

  ' GetDataSet for use by user override YES SORT, allowing for a normal dataset using "LIKE"

  Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' This uses the same LIKE-for-strings rule as GetDataSetLike, with the sort applied
          ' after the WHERE.
          If TypeOf spParam.Value Is String Then
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
          Else
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          End If
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Append the ORDER BY
      strSQL &= " ORDER BY " & GetOrderByClause(strOrderBy)

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSetLikeSort = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSetLikeSort, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " 4 Overloads, ParameterOverload 06.ODS, 07.ODS, 08.ODS, 09.ODS "

  ' GetDataSet for use by ODS/etc.

  Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal declnkBookingAssetID As Decimal) As DataSet

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

    ' The key is the only filter, so the DataSet holds the rows whose lnkBookingAssetID equals the
    ' value, and none when there is no match. AddWithValue types the parameter from the Decimal
    ' argument.
    Try

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSet = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSet, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function


  ' GetDataSetSort for use by ODS/etc.

  Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal declnkBookingAssetID As Decimal) As DataSet

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "] WHERE [lnkBookingAssetID] = @lnkBookingAssetID" & " ORDER BY " & GetOrderByClause(strOrderBy)

    ' GetOrderByClause ran above, outside this Try, so a bad sort expression reaches the caller as
    ' its own ApplicationException, unwrapped and without the table-name prefix.
    Try

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetDataSetSort = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetDataSetSort, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataSet: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#Region " GetRecord "

#Region " GetRecord 10.ODS "

  ' GetRecord for use by ODS/etc.

  Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal declnkBookingAssetID As Decimal) As DataSet

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

    ' The query matches GetDataSet by key. The rows are in the DataSet table named by
    ' L_STR_TABLE_NAME, and that table is empty when the key matches nothing.
    Try

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetRecord = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetRecord, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " GetRecordLike 11.ODS "

  ' GetRecord for use by ODS/etc.

  Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    ' Every parameter becomes an exact "=" condition, even for strings. GetRecordLike is the
    ' variant that uses LIKE.
    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"
      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetRecord = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetRecord, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

  ' GetRecord for use by ODS/etc, using "LIKE" for string values

  Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ParamArray ByVal aspParams() As SqlParameter) As DataSet

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' Strings use LIKE and other types use "=", as in GetDataSetLike.
          If TypeOf spParam.Value Is String Then
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
          Else
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          End If
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the dataset
          GetRecordLike = New DataSet

          ' Try to fill from adapter
          daAdapter.Fill(GetRecordLike, L_STR_TABLE_NAME)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#Region " Get DataRow "

#Region " GetDataRow 12.ODS "

  ' GetDataRow for use by ODS/etc, for querries that return only one DataRow

  Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

    ' Return value
    Dim drData As DataRow = Nothing

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

    ' The command is enlisted in stTransaction, so the read runs inside the caller's transaction
    ' when one is given. The connection must be the one that transaction belongs to.
    Try
      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the temp data object
          Using dtData As New DataTable(L_STR_TABLE_NAME)

            ' Try to fill from adapter
            daAdapter.Fill(dtData)

            ' If we filled a record in, assign it to drData, otherwise it remains Nothing
            If dtData.Rows.Count > 0 Then
              ' Only the first row is kept, and any further rows are dropped. With no ORDER BY,
              ' which row comes first is whatever the server returns, so callers need a filter
              ' that matches at most one row. No rows leaves the result as Nothing, so callers
              ' must check for Nothing.
              drData = dtData.Rows(0)
            End If

          End Using
        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

    ' Set return value
    Return drData

  End Function

  ' GetDataRow for use by ODS/etc, for querries that return only one DataRow

  Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams() As SqlParameter) As DataRow

    ' Return value
    Dim drData As DataRow = Nothing

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    ' This runs the same as the unfiltered GetDataRow, but with exact "=" conditions built from
    ' the parameters as in GetDataSet.
    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the temp data object
          Using dtData As New DataTable(L_STR_TABLE_NAME)

            ' Try to fill from adapter
            daAdapter.Fill(dtData)

            ' If we filled a record in, assign it to drData, otherwise it remains Nothing
            If dtData.Rows.Count > 0 Then
              ' Here too only the first matching row is returned. Nothing is returned when no row
              ' matches.
              drData = dtData.Rows(0)
            End If

          End Using
        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

    ' Set return value
    Return drData

  End Function

#End Region

#Region " GetDataRowLike 13.ODS "

  ' GetDataRow for use by ODS/etc, for querries that return only one DataRow

  Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams() As SqlParameter) As DataRow

    ' Return value
    Dim drData As DataRow = Nothing

    ' Variables
    Dim strSQL As String
    Dim spParam As SqlParameter
    Dim aryAddedParams As New List(Of String)

    Try

      ' Start the sql building the SELECT statement
      strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

      ' Loop through and add the WHERE ..., AND ... statements
      For Each spParam In aspParams
        If Not spParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
        Else
          ' Strings use LIKE here. A pattern can match several rows, and only the first one
          ' returned is kept.
          If TypeOf spParam.Value Is String Then
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
          Else
            aryAddedParams.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          End If
        End If
      Next

      ' Append the WHERE... if exists, or no where statement
      If aryAddedParams.Count > 0 Then
        strSQL &= " WHERE " & Join(aryAddedParams.ToArray, " AND ")
      End If

      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Append the parameters to the command object
        scCommand.Parameters.AddRange(aspParams)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the temp data object
          Using dtData As New DataTable(L_STR_TABLE_NAME)

            ' Try to fill from adapter
            daAdapter.Fill(dtData)

            ' If we filled a record in, assign it to drData, otherwise it remains Nothing
            If dtData.Rows.Count > 0 Then
              drData = dtData.Rows(0)
            End If

          End Using
        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

    ' Set return value
    Return drData

  End Function

#End Region

#Region " GetDataRow by key "

  ' GetDataRow for use by ODS/etc, for querries that return only one DataRow

  Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal declnkBookingAssetID As Decimal) As DataRow

    ' Return value
    Dim drData As DataRow = Nothing

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

    ' The key is compared with "=". The result is the matching row, or Nothing when the key
    ' matches no row.
    Try
      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Append the parameters to the command object
        scCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)

          ' Create the temp data object
          Using dtData As New DataTable(L_STR_TABLE_NAME)

            ' Try to fill from adapter
            daAdapter.Fill(dtData)

            ' If we filled a record in, assign it to drData, otherwise it remains Nothing
            If dtData.Rows.Count > 0 Then
              drData = dtData.Rows(0)
            End If

          End Using
        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataRow: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

    ' Set return value
    Return drData

  End Function

#End Region

#End Region

#Region " Get DataTable "

#Region " GetDataTable, 14.ODS (NO SORT) "

  ' GetDataTable for use by ODS/etc., for creating fill and return dataTable objects

  Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

    ' There is no WHERE, so every row of the table is loaded into one DataTable named by
    ' L_STR_TABLE_NAME. An empty table yields a DataTable with no rows, not Nothing.
    Try
      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)
          ' Create the DataTable
          GetDataTable = New DataTable(L_STR_TABLE_NAME)

          ' Try to fill from adapter
          daAdapter.Fill(GetDataTable)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#Region " GetDataTableSort, 15.ODS (YES SORT) "

  ' GetDataTable for use by ODS/etc., for creating fill and return dataTable objects

  Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

    ' Variables
    Dim strSQL As String

    ' Start the sql building the SELECT statement
    strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [" & L_STR_TABLE_NAME & "]"

    ' Append the ORDER BY
    strSQL &= " ORDER BY " & GetOrderByClause(strOrderBy)

    ' The ORDER BY was built above, outside this Try, so a bad sort expression is thrown before
    ' the command is created and is not wrapped with the table-name message.
    Try
      ' Create the command object
      Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

        ' Create the adapter
        Using daAdapter As New SqlDataAdapter(scCommand)
          ' Create the DataTable
          GetDataTableSort = New DataTable(L_STR_TABLE_NAME)

          ' Try to fill from adapter
          daAdapter.Fill(GetDataTableSort)

        End Using
      End Using
    Catch ex As System.Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsilnkBookingAsset.GetDataTable: Error retrieving data from table """ & L_STR_TABLE_NAME & """: " & ex.Message, ex)
    End Try

  End Function

#End Region

#End Region

#End Region

End Class
