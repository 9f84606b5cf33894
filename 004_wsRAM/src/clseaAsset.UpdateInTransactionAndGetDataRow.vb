' Reads and writes rows of the eaAsset table through ADO.NET SqlClient. Both Update overloads run
' on a connection and transaction the caller supplies and opens, so several writes can share one
' unit of work. The read methods each open and close their own connection from gConnectionString,
' outside any caller transaction. The dynamic-parameter methods build their SET or WHERE text from
' SqlParameter names, treating the name without '@' as the column name. Every method wraps
' failures in an ApplicationException that names the method and table, but lets
' ThreadAbortException pass through unchanged.
Imports System.Data.SqlClient
Imports Valtatia.DatabaseUpgrade
Partial Friend NotInheritable Class clseaAsset
#Region " Methods - Generated "
    ''' <summary>
    ''' Update an existing record in the eaAsset table.- 
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal lngAssetID As Long, _
            ByVal lngLocationID As Long, _
            ByVal lngDepartmentID As Long, _
            ByVal strAssetSerialNo As String, _
            ByVal lngConditionID As Long, _
            ByVal strAssetAdditionalInfo As String, _
            ByVal lngMaintenanceID As System.Nullable(Of Long), _
            ByVal strAssetUserDefined1 As String, _
            ByVal strAssetUserDefined3 As String, _
            ByVal strAssetUserDefined2 As String, _
            ByVal strAssetUserDefined4 As String, _
            ByVal strAssetUserDefined5 As String, _
            ByVal strAssetUserDefined6 As String, _
            ByVal intAssetUserDefined7 As System.Nullable(Of Integer), _
            ByVal intAssetUserDefined8 As System.Nullable(Of Integer), _
            ByVal intAssetUserDefined9 As System.Nullable(Of Integer), _
            ByVal intAssetUserDefined10 As System.Nullable(Of Integer), _
            ByVal dtAssetUserDefined11 As System.Nullable(Of Date), _
            ByVal dtAssetUserDefined12 As System.Nullable(Of Date), _
            ByVal dtAssetUserDefined13 As System.Nullable(Of Date), _
            ByVal dtAssetUserDefined14 As System.Nullable(Of Date), _
            ByVal dtAssetUserDefined15 As System.Nullable(Of Date), _
            ByVal lngAssetTypeID As Long, _
            ByVal strAssetNo As String, _
            ByVal blnAssetIsDisposed As Boolean, _
            ByVal abytAssetPicture As Byte(), _
            ByVal blnAssetIsMaintained As Boolean, _
            ByVal dtAssetDueBackDate As Date, _
            ByVal blnAssetIsCheckedOut As Boolean, _
            ByVal dtAssetNextMaintenance As Date, _
            ByVal blnAssetIsConsumable As System.Nullable(Of Boolean), _
            ByVal strAssetCategoryCode As String, _
            ByVal decAssetItemCode As System.Nullable(Of Decimal), _
            ByVal strAssetItemBarCode As String)
        ' Every column except AssetID is written from the arguments, so a caller changing one
        ' field must still pass the current values of all the others or they are overwritten. The
        ' connection must already be open; committing or rolling back stTransaction is left to the
        ' caller.
        Try
            Dim strSQL As String = "UPDATE [eaAsset] SET [LocationID] = @LocationID, [DepartmentID] = @DepartmentID, [AssetSerialNo] = @AssetSerialNo, [ConditionID] = @ConditionID, [AssetAdditionalInfo] = @AssetAdditionalInfo, [MaintenanceID] = @MaintenanceID, [AssetUserDefined1] = @AssetUserDefined1, [AssetUserDefined3] = @AssetUserDefined3, [AssetUserDefined2] = @AssetUserDefined2, [AssetUserDefined4] = @AssetUserDefined4, [AssetUserDefined5] = @AssetUserDefined5, [AssetUserDefined6] = @AssetUserDefined6, [AssetUserDefined7] = @AssetUserDefined7, [AssetUserDefined8] = @AssetUserDefined8, [AssetUserDefined9] = @AssetUserDefined9, [AssetUserDefined10] = @AssetUserDefined10, [AssetUserDefined11] = @AssetUserDefined11, [AssetUserDefined12] = @AssetUserDefined12, [AssetUserDefined13] = @AssetUserDefined13, [AssetUserDefined14] = @AssetUserDefined14, [AssetUserDefined15] = @AssetUserDefined15, [AssetTypeID] = @AssetTypeID, [AssetNo] = @AssetNo, [AssetIsDisposed] = @AssetIsDisposed, [AssetPicture] = @AssetPicture, [AssetIsMaintained] = @AssetIsMaintained, [AssetDueBackDate] = @AssetDueBackDate, [AssetIsCheckedOut] = @AssetIsCheckedOut, [AssetNextMaintenance] = @AssetNextMaintenance, [AssetIsConsumable] = @AssetIsConsumable, [AssetCategoryCode] = @AssetCategoryCode, [AssetItemCode] = @AssetItemCode, [AssetItemBarCode] = @AssetItemBarCode WHERE [AssetID] = @AssetID"
            ' Passing stTransaction ties the command to the caller's transaction; SqlClient
            ' refuses to run a command on a connection with a pending local transaction unless
            ' that transaction is set on the command.
            Using cmdTemp As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Parameters bind to the SQL text by name, not position, so the order of these Add
                ' calls has no effect on which column each value reaches. This includes the 1, 3,
                ' 2 order of the first user-defined fields.
                cmdTemp.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                cmdTemp.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                cmdTemp.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' strAssetSerialNo, strAssetAdditionalInfo and strAssetNo are bound without a null
                ' check. A parameter whose Value is Nothing counts as not supplied, so passing
                ' Nothing for any of them fails on execute.
                cmdTemp.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
                cmdTemp.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                cmdTemp.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo
                ' For a Nullable argument, Is Nothing is true when HasValue is false. DBNull.Value
                ' is needed because a Value of Nothing means "not supplied" rather than SQL NULL.
                ' The same branch repeats for every optional column below.
                If lngMaintenanceID Is Nothing = True Then
                    cmdTemp.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                End If
                ' Plain strings take the same branch, so Nothing becomes NULL in the column, while
                ' an empty string is stored as an empty string.
                If strAssetUserDefined1 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
                End If
                If strAssetUserDefined3 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
                End If
                If strAssetUserDefined2 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
                End If
                If strAssetUserDefined4 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
                End If
                If strAssetUserDefined5 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
                End If
                If strAssetUserDefined6 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
                End If
                ' When a value is present, the Nullable(Of Integer) is boxed as its underlying
                ' Integer, which matches SqlDbType.Int.
                If intAssetUserDefined7 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
                End If
                If intAssetUserDefined8 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
                End If
                If intAssetUserDefined9 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
                End If
                If intAssetUserDefined10 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
                End If
                ' The user-defined date columns are sent as SqlDbType.DateTime. That range starts
                ' well after Date.MinValue, so a default Date value fails on execute rather than
                ' being stored.
                If dtAssetUserDefined11 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
                End If
                If dtAssetUserDefined12 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
                End If
                If dtAssetUserDefined13 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
                End If
                If dtAssetUserDefined14 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
                End If
                If dtAssetUserDefined15 Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
                End If
                cmdTemp.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
                cmdTemp.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
                cmdTemp.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed
                ' Nothing stores NULL. A zero-length array is sent as a zero-length value, not
                ' NULL.
                If abytAssetPicture Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
                End If
                cmdTemp.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
                ' dtAssetDueBackDate and dtAssetNextMaintenance are plain Date values with no NULL
                ' option, so these columns always receive a date. A default Date falls outside the
                ' DateTime range and fails.
                cmdTemp.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
                cmdTemp.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
                cmdTemp.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance
                ' Three states reach the bit column: True, False, or NULL when the Nullable has no
                ' value.
                If blnAssetIsConsumable Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
                End If
                If strAssetCategoryCode Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                End If
                If decAssetItemCode Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
                End If
                If strAssetItemBarCode Is Nothing = True Then
                    cmdTemp.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdTemp.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode
                End If
                ' The affected-row count is discarded, so an AssetID that matches no row completes
                ' without error.
                cmdTemp.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as-is so a thread abort is not wrapped in the ApplicationException below.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException; its message is appended to a
            ' prefix naming the method and table.
            Throw New ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update an existing record in the eaAsset table using a dynamic list of parameters.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal lngAssetID As Long, ByVal ParamArray aspParams As SqlParameter())
        ' Only the columns named by aspParams change. For example, parameters @AssetNo and
        ' @AssetIsDisposed give "UPDATE [eaAsset] SET [AssetNo] = @AssetNo, [AssetIsDisposed] =
        ' @AssetIsDisposed WHERE [AssetID] = @AssetID". The same transaction and open-connection
        ' rules as the fixed-column overload apply.
        Dim strSQL As String
        Dim strColumnList As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' This throw is inside the Try, so the caller receives it wrapped in the
                ' ApplicationException from the Catch below.
                If spParam.ParameterName.StartsWith("@") = False Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart strips leading '@' characters to form the bracketed column name. The
                ' right-hand side keeps the full parameter name so it binds to the same
                ' SqlParameter.
                strColumnList.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the SET list is empty, so the statement text is invalid; the
            ' server rejects it and the error arrives wrapped.
            strSQL = "UPDATE [eaAsset] SET " & String.Join(", ", strColumnList.ToArray) & " WHERE [AssetID] = @AssetID"
            Using cmdTemp As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound here rather than taken from aspParams, so the WHERE clause
                ' always uses lngAssetID.
                cmdTemp.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                ' The caller's own SqlParameter objects are added, so their types, sizes and
                ' values are used exactly as the caller set them.
                cmdTemp.Parameters.AddRange(aspParams)
                cmdTemp.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.Update: Error updating record in table ""eaAsset"": " & ex.Message, ex)
        End Try
    End Sub

#End Region
#Region " Methods - Custom "

    ''' <summary>
    ''' The query has no WHERE or ORDER BY, so this returns whichever row the server yields first.
    ''' It returns Nothing when the table is empty.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drTemp As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            ' A new connection per call means this read is not part of any transaction passed to
            ' Update.
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        Using dtTemp As New DataTable("eaAsset")
                            daTemp.Fill(dtTemp)
                            ' Rows(0) is taken only when at least one row came back; otherwise
                            ' drTemp stays Nothing.
                            If dtTemp.Rows.Count > 0 Then
                                drTemp = dtTemp.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Close runs on the normal path; on an exception, disposal by the Using block
                ' still closes the connection.
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        ' The returned DataRow still refers to its DataTable, so callers can read every column
        ' through it by name.
        Return drTemp
    End Function
    ''' <summary>
    ''' Retrieve records from the eaAsset table filtered by a dynamic list of parameters.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Each parameter becomes an equality test, and the tests are joined with AND. For example,
        ' @LocationID = 5 and @AssetIsDisposed = False give "... WHERE [LocationID] = @LocationID
        ' AND [AssetIsDisposed] = @AssetIsDisposed". Only the first matching row is returned, or
        ' Nothing if none matches.
        Dim drTemp As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim strColumnList As New List(Of String)
            Dim spParam As SqlParameter

            strSQL = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name, so "@AssetNo" yields the column
                ' AssetNo.
                strColumnList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters no WHERE is added, and the result is the same as the
            ' parameterless overload.
            If strColumnList.Count > 0 Then
                ' Join here is the Visual Basic Strings.Join, which gives the same result as
                ' String.Join with the arguments reversed.
                strSQL += " WHERE " & Join(strColumnList.ToArray, " AND ")
            End If
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    ' The parameter objects whose names were used in the WHERE text are the ones
                    ' bound here, so names and values always correspond.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        Using dtTemp As New DataTable("eaAsset")
                            daTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                drTemp = dtTemp.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        Return drTemp
    End Function
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        Dim drTemp As DataRow = Nothing
        Try
            Dim strSQL As String
            Dim strColumnList As New List(Of String)
            Dim spParam As SqlParameter

            strSQL = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The test uses the runtime type of Value, not the declared SqlDbType, so a string
                ' value set on a non-string parameter still produces LIKE.
                If TypeOf (spParam.Value) Is String Then
                    strColumnList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including Nothing and DBNull, use '='. Under the default
                    ' ANSI_NULLS setting, a DBNull value compared this way matches no row.
                    strColumnList.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strColumnList.Count > 0 Then
                strSQL += " WHERE " & Join(strColumnList.ToArray, " AND ")
            End If
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    ' Each name used in the WHERE text belongs to one of the SqlParameter objects
                    ' bound here.
                    cmdTemp.Parameters.AddRange(aspParams)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        Using dtTemp As New DataTable("eaAsset")
                            daTemp.Fill(dtTemp)
                            If dtTemp.Rows.Count > 0 Then
                                drTemp = dtTemp.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        Return drTemp
    End Function

    ''' <summary>
    ''' Looks up a single asset by key and returns Nothing when no row has that AssetID.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal lngAssetID As Long) As DataRow
        Dim drTemp As DataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset] WHERE [AssetID] = @AssetID"
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    ' AddWithValue infers the parameter type from the Long argument, which maps to
                    ' BigInt, the same type Update uses for @AssetID.
                    cmdTemp.Parameters.AddWithValue("@AssetID", lngAssetID)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        Using dtTemp As New DataTable("eaAsset")
                            daTemp.Fill(dtTemp)
                            ' AssetID is used as the lookup key, so at most one row is expected;
                            ' Rows(0) is taken only when one came back.
                            If dtTemp.Rows.Count > 0 Then
                                drTemp = dtTemp.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataRow: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        Return drTemp
    End Function

    ''' <summary>
    ''' Returns every row of the table in server order, or an empty DataTable when there are none.
    ''' Unlike the GetDataRow methods, the DataTable is not inside a Using block here, so the caller
    ''' keeps and owns it.
    ''' </summary>
    Friend Shared Overloads Function GetDataTable() As DataTable
        Dim dtTemp As DataTable
        Try
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]"
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        dtTemp = New DataTable("eaAsset")
                        ' Fill creates the table's columns from the SELECT list, so the returned
                        ' table's column names match the bracketed names above.
                        daTemp.Fill(dtTemp)
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        Return dtTemp
    End Function
    ''' <summary>
    ''' strOrderBy is appended to the SQL text as given, so it must be an ORDER BY list of column
    ''' names, each optionally followed by ASC or DESC, such as "[AssetNo] DESC, [AssetID]". Column
    ''' names are not checked here; an unknown name fails on the server.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtTemp As DataTable
        Try
            ' The pattern accepts Nothing, an empty string or whitespace. It also accepts
            ' comma-separated names, bare (\w+) or bracketed with word characters and spaces,
            ' optionally dot-qualified and followed by ASC or DESC, matched case-insensitively
            ' because of (?i). For example, "[AssetNo] desc, AssetID" passes, while "AssetNo;"
            ' fails because ';' matches nothing in the pattern.
            If Not System.Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
                ' Thrown inside the Try, so the caller receives it wrapped by the Catch below with
                ' the GetDataTable prefix.
                Throw New ApplicationException("Invalid sort expression.")
            End If
            ' A string that is Nothing, empty or whitespace passes the check above and adds no
            ' ORDER BY, giving the same rows as GetDataTable.
            Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode] FROM [eaAsset]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)
            Using cnConnection As New SqlConnection(gConnectionString)
                cnConnection.Open()
                Using cmdTemp As New SqlCommand(strSQL, cnConnection)
                    Using daTemp As New SqlDataAdapter(cmdTemp)
                        dtTemp = New DataTable("eaAsset")
                        ' As in GetDataTable, the filled table is returned to the caller and is
                        ' not disposed here.
                        daTemp.Fill(dtTemp)
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaAsset.GetDataTable: Error retrieving data from table ""eaAsset"": " & ex.Message, ex)
        End Try
        Return dtTemp
    End Function
#End Region
End Class
