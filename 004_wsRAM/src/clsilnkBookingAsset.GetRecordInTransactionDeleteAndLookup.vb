Imports System.Data.SqlClient
Imports System.Threading
Imports System.Globalization

Partial Friend NotInheritable Class clsilnkBookingAsset
#Region "READ: ilnkBookingAsset by multiple fields"

    '''<summary>
    '''<para>   Retrieve a dataset ([lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID]) from the table ilnkBookingAsset by using multiple conditions.
    '''   The condition values are passed as a SqlClient.SqlParameter collection.
    '''   This function only evaluates for equality volues and ands the condition.   For more complex conditioning, use GetRecordLike()
    '''   or create custom stored procedures.</para>
    '''<seealso cref="GetRecordLike"/>
    '''</summary>
    '''<param name="scConnection">
    '''<para>SqlConnection - an existing connection object to the database.   The connection remains open after the method returns.</para>
    '''</param>
    '''<param name="stTransaction">
    '''<para>SqlTransaction - an existing transaction object for the database connection.</para>
    '''</param>
    '''<param name="aspParams">
    ''' An array of SqlClient.SqlParameters similar to:
    ''' aspParams = new SqlParameter[] {
    '''      new SqlParameter("@FieldNamePK", "value"), _
    '''      new SqlParameter("@FieldName", 123)
    ''' }
    '''</param>
    '''<returns>
    '''<para>DataSet - The result of the SELECT []  FROM [ilnkBookingAsset] typed as DataSet</para>
    '''</returns>
    Friend Shared Overloads Function GetRecord( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams As SqlParameter() _
        ) As DataSet
        Try
            '	construct WHERE clause based on SqlParameters passed in array
            Dim strWHERE As String
            Dim aList As List(Of String) = New List(Of String)
            Dim strSELECT As String
            strSELECT = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    ' This exception is caught by the handler below and wrapped again, so callers
                    ' see it as the InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The parameter name doubles as the column name, so "@AssetID" becomes "[AssetID]
                ' = @AssetID" and the name must match a real column.
                aList.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
            Next
            ' With no parameters the list stays empty and strWHERE stays Nothing, so the
            ' concatenation below gives the bare SELECT and every row of the table is returned.
            If aList.Count > 0 Then
                strWHERE = " WHERE " & Join(aList.ToArray(), " AND ")
            End If
            Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSELECT + strWHERE, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmdCommand)
                    GetRecord = New DataSet()
                    ' The result table is named "ilnkBookingAsset", so callers read it as
                    ' Tables("ilnkBookingAsset"). An empty result still yields that table with its
                    ' columns.
                    sdaAdapter.Fill(GetRecord, "ilnkBookingAsset")
                End Using
            End Using
        Catch ex As ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so an abort is not wrapped. Every other
            ' failure, including SqlException, reaches the caller as an ApplicationException with
            ' the original as InnerException.
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try
    End Function
    '''<summary>
    '''<para>   Retrieve a dataset ([lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID]) from the table ilnkBookingAsset by using multiple conditions.
    '''   The condition values are passed as a SqlClient.SqlParameter collection.</para>
    '''</summary>
    '''<param name="scConnection">
    '''<para>SqlConnection - an existing connection object to the database.   The connection remains open after the method returns.</para>
    '''</param>
    '''<param name="stTransaction">
    '''<para>SqlTransaction - an existing transaction object for the database connection.</para>
    '''</param>
    '''<param name="aspParams">
    ''' An array of SqlClient.SqlParameters similar to:
    ''' aspParams = new SqlParameter[] {
    '''      new SqlParameter("@FieldNamePK", "value"), _
    '''      new SqlParameter("@FieldName", 123)
    ''' }
    '''</param>
    '''<returns>
    '''<para>DataSet - The result of the SELECT [] FROM [ilnkBookingAsset] typed as DataSet</para>
    '''</returns>
    Friend Shared Overloads Function GetRecordLike( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams As SqlParameter() _
        ) As DataSet
        Try
            '	construct WHERE clause based on SqlParameters passed in array
            Dim strWHERE As String
            Dim aList As List(Of String) = New List(Of String)
            Dim strSELECT As String
            strSELECT = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Only String values are matched with LIKE, so the caller supplies the wildcards:
                ' "A%" on @LocationID matches any value starting with A. A string without
                ' wildcards acts as an equality test, and non-string values keep exact equality.
                If TypeOf sp.Value Is String Then
                    aList.Add("[" + sp.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " & sp.ParameterName)
                Else
                    aList.Add("[" + sp.ParameterName.Trim(New Char() {"@"c}) + "] = " & sp.ParameterName)
                End If
            Next
            If aList.Count > 0 Then
                strWHERE = " WHERE " & Join(aList.ToArray(), " AND ")
            End If
            Dim strSQL As String
            strSQL = strSELECT & strWHERE
            Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmdCommand)
                    GetRecordLike = New DataSet()
                    sdaAdapter.Fill(GetRecordLike, "ilnkBookingAsset")
                End Using
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try
    End Function

#End Region

#Region "DELETE: ilnkBookingAsset by [lnkBookingAssetID]"

    Friend Overloads Shared Sub Delete( _
        ByVal declnkBookingAssetID As Decimal _
    )
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
            ' This overload opens and closes its own connection from gConnectionString, so the
            ' delete runs outside any transaction the caller holds and takes effect at once.
            Using scn As New SqlClient.SqlConnection(gConnectionString)
                scn.Open()
                Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scn)
                    scmdCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                    ' The affected-row count is ignored, so deleting an ID that does not exist
                    ' completes without error.
                    scmdCommand.ExecuteNonQuery()
                End Using
                scn.Close()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.Delete: Error deleting data from table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try
    End Sub
    Friend Overloads Shared Sub Delete( _
      ByVal scConnection As SqlConnection, _
      ByVal declnkBookingAssetID As Decimal _
    )
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
            ' The connection must already be open. No transaction is assigned, so on a connection
            ' with a pending local transaction this call fails; use the overload that takes
            ' stTransaction there.
            Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection)
                scmdCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                scmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.Delete: Error deleting data from table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try
    End Sub
    Friend Overloads Shared Sub Delete( _
      ByVal scConnection As SqlConnection, _
      ByVal stTransaction As SqlTransaction, _
      ByVal declnkBookingAssetID As Decimal _
    )
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"
            ' Because the command joins the caller's transaction, the delete is undone if that
            ' transaction rolls back.
            Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scmdCommand.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)
                scmdCommand.ExecuteNonQuery()
            End Using
        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.Delete: Error deleting data from table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "LookupDataRowFromTable"

    ''' <summary>
    ''' Searches for the first DataRow that matches the conditions passed as parameters.
    ''' Parameters are passed in using SqlParameters.
    ''' </summary>
    ''' <param name="dtTable">DataTable to search</param>
    ''' <param name="aspParams">SqlParameters to filter by.</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' SqlParameter name must match the DataColumn name and be prefixed with "@"
    ''' </remarks>
    Friend Shared Function LookupDataRowFromTable( _
        ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataRow

        Dim aryFilter As New List(Of String)

        ' A Nothing or DBNull value matches none of the typed branches below and ends in an
        ' ApplicationException, so a null column cannot be filtered for here.
        Try
            '	Build filter string from SqlParameters
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                '	we only implement equality here
                If TypeOf sp.Value Is String Then
                    ' Single quotes are doubled so a value such as 5'x becomes '5''x' and stays
                    ' one literal in the Select expression.
                    aryFilter.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    ' The Boolean is rendered as a quoted True or False, for example
                    ' "lnkBookingIsCheckedOut = 'True'".
                    aryFilter.Add(sp.ParameterName.Substring(1) & " = '" & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    ' use string format for dates as we know that sql returns YYYY-MM-DD
                    ' string representations are easier to get correct
                    aryFilter.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", (sp.Value)))
                ElseIf IsNumeric(sp.Value) Then
                    ' for numbers use a number format so the comparison will work
                    ' irrespective of locale
                    aryFilter.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", (sp.Value)))
                Else
                    '	we cannot discriminate on non string or numeric (e.g. what is a greater than comparison for binary?)
                    Throw New ApplicationException("Cannot select by data type '" & (sp.Value.GetType().ToString()) & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next

            Dim drSelectedRows() As DataRow
            ' With no parameters the joined filter is an empty string, and Select then returns
            ' every row, so the first row of the whole table comes back.
            drSelectedRows = dtTable.Select(String.Join(" AND ", aryFilter.ToArray()))

            '	check that no records were found
            If drSelectedRows Is Nothing OrElse drSelectedRows.Length = 0 Then
                Return Nothing
            End If

            ' This is the row held by dtTable itself, not a copy, so edits to it change the source
            ' table.
            LookupDataRowFromTable = drSelectedRows(0)

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.LookupDataRowFromTable: Error filtering data in table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try

    End Function

#End Region

#Region "LookupDataTableFromTable"

    ''' <summary>
    ''' Searches for the DataRow(s) that match the conditions passed as parameters.
    ''' Parameters are passed in using SqlParameters.
    ''' </summary>
    ''' <param name="dtTable">DataTable to search</param>
    ''' <param name="aspParams">SqlParameters to filter by.</param>
    ''' <returns></returns>
    ''' <remarks>
    ''' SqlParameter name must match the DataColumn name and be prefixed with "@"
    ''' </remarks>
    Friend Shared Function LookupDataTableFromTable( _
        ByVal dtTable As DataTable, _
        ByVal ParamArray aspParams As SqlParameter() _
    ) As DataTable

        Dim aryFilter As New List(Of String)

        Try

            ' Clone copies the schema only, so the result starts empty with the same columns; when
            ' nothing matches, an empty table is returned rather than Nothing.
            LookupDataTableFromTable = dtTable.Clone()

            '	Build filter string from SqlParameters
            For Each sp As SqlParameter In aspParams
                If Not (sp.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                '	we only implement equality here
                If TypeOf sp.Value Is String Then
                    aryFilter.Add(sp.ParameterName.Substring(1) & " = '" & CStr(sp.Value).Replace("'", "''") & "'")
                ElseIf TypeOf sp.Value Is Boolean Then
                    aryFilter.Add(sp.ParameterName.Substring(1) & " = '" & CBool(sp.Value) & "'")
                ElseIf TypeOf sp.Value Is Date Then
                    ' use string format for dates as we know that sql returns YYYY-MM-DD
                    ' string representations are easier to get correct
                    aryFilter.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, sp.ParameterName.Substring(1) & " = #{0}#", (sp.Value)))
                ElseIf IsNumeric(sp.Value) Then
                    ' for numbers use a number format so the comparison will work
                    ' irrespective of locale
                    aryFilter.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, sp.ParameterName.Substring(1) & " = {0}", (sp.Value)))
                Else
                    '	we cannot discriminate on non string or numeric (e.g. what is a greater than comparison for binary?)
                    Throw New ApplicationException("Cannot select by data type '" & (sp.Value.GetType().ToString()) & "' on field [" & sp.ParameterName.Substring(1) & "]")
                End If
            Next

            Dim drSelectedRows() As DataRow
            drSelectedRows = dtTable.Select(String.Join(" AND ", aryFilter.ToArray()))

            '   copy rows to result
            If Not drSelectedRows Is Nothing Then
                For Each dr As DataRow In drSelectedRows
                    ' ImportRow copies the values and RowState into the result, so changing the
                    ' returned rows leaves dtTable untouched.
                    LookupDataTableFromTable.ImportRow(dr)
                Next
            End If

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsilnkBookingAsset.LookupDataTableFromTable: Error filtering data in table ""ilnkBookingAsset"": " + ex.Message, ex)
        End Try

    End Function

#End Region

#Region " UpdateAssetID "

    ''' <summary>
    ''' There is no Try block here, so a SqlException reaches the caller unwrapped, unlike the other
    ''' members. The connection must be open, and the update runs without a transaction.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long, ByVal lngNewAssetID As Long)
        Dim strSql As String
        ' Every link that points at lngAssetID is moved, across all bookings. When none match,
        ' nothing changes and no error is raised.
        strSql = "UPDATE ilnkBookingAsset SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"

        Using scmdCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSql, scConnection)
            scmdCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
            scmdCommand.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            scmdCommand.ExecuteNonQuery()
        End Using      ' scmdCommand is disposed here
    End Sub

#End Region

End Class
