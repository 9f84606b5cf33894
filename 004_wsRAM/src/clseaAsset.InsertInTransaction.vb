' Two Insert overloads each add one row to the eaAsset table through a connection and transaction
' that the caller supplies. The function form leaves the key to the database and reads it back
' with SELECT @@Identity on the same connection and transaction. The Sub form writes a key that
' the caller chooses. Both send a parameterized INSERT that names every column, turn absent
' optional inputs into DBNull, and wrap any failure except a thread abort in an
' ApplicationException. The caller owns the connection and the transaction: it must open the
' connection first and must commit or roll back afterwards, because neither overload does either.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

#Region "Generated Code"

#Region "Insert Method"

    ''' <summary>
    ''' Inserts one asset row and returns the key the database generated for it. Any exception other
    ''' than a thread abort is wrapped in an ApplicationException, so a caller never sees a partial
    ''' result. On failure the transaction is left open for the caller to roll back. The parameters
    ''' arrive in the same order as the column list, including UserDefined3 before UserDefined2.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long, ByVal strAssetSerialNo As String, ByVal lngConditionID As Long, ByVal strAssetAdditionalInfo As String, ByVal lngMaintenanceID As Long?, ByVal strAssetUserDefined1 As String, ByVal strAssetUserDefined3 As String, ByVal strAssetUserDefined2 As String, ByVal strAssetUserDefined4 As String, ByVal strAssetUserDefined5 As String, ByVal strAssetUserDefined6 As String, ByVal intAssetUserDefined7 As Integer?, ByVal intAssetUserDefined8 As Integer?, ByVal intAssetUserDefined9 As Integer?, ByVal intAssetUserDefined10 As Integer?, ByVal dtAssetUserDefined11 As Date?, ByVal dtAssetUserDefined12 As Date?, ByVal dtAssetUserDefined13 As Date?, ByVal dtAssetUserDefined14 As Date?, ByVal dtAssetUserDefined15 As Date?, ByVal lngAssetTypeID As Long, ByVal strAssetNo As String, ByVal blnAssetIsDisposed As Boolean, ByVal abytAssetPicture As Byte(), ByVal blnAssetIsMaintained As Boolean, ByVal dtAssetDueBackDate As Date, ByVal blnAssetIsCheckedOut As Boolean, ByVal dtAssetNextMaintenance As Date, ByVal blnAssetIsConsumable As Boolean?, ByVal strAssetCategoryCode As String, ByVal decAssetItemCode As Decimal?, ByVal strAssetItemBarCode As String) As Long

        Dim strSQL As String
        ' This stays 0 until the identity read succeeds, but the caller never sees 0 from a
        ' failure, because every failure path leaves by throwing.
        Dim lngAssetID As Long

        ' Both the insert and the identity read sit inside one Try, so a failure in either step
        ' reaches the caller as the same wrapped exception type.
        Try

            'Execute the insert query
            strSQL = "INSERT INTO [eaAsset]" _
                & " ([LocationID]" _
                & ", [DepartmentID]" _
                & ", [AssetSerialNo]" _
                & ", [ConditionID]" _
                & ", [AssetAdditionalInfo]" _
                & ", [MaintenanceID]" _
                & ", [AssetUserDefined1]" _
                & ", [AssetUserDefined3]" _
                & ", [AssetUserDefined2]" _
                & ", [AssetUserDefined4]" _
                & ", [AssetUserDefined5]" _
                & ", [AssetUserDefined6]" _
                & ", [AssetUserDefined7]" _
                & ", [AssetUserDefined8]" _
                & ", [AssetUserDefined9]" _
                & ", [AssetUserDefined10]" _
                & ", [AssetUserDefined11]" _
                & ", [AssetUserDefined12]" _
                & ", [AssetUserDefined13]" _
                & ", [AssetUserDefined14]" _
                & ", [AssetUserDefined15]" _
                & ", [AssetTypeID]" _
                & ", [AssetNo]" _
                & ", [AssetIsDisposed]" _
                & ", [AssetPicture]" _
                & ", [AssetIsMaintained]" _
                & ", [AssetDueBackDate]" _
                & ", [AssetIsCheckedOut]" _
                & ", [AssetNextMaintenance]" _
                & ", [AssetIsConsumable]" _
                & ", [AssetCategoryCode]" _
                & ", [AssetItemCode]" _
                & ", [AssetItemBarCode]" _
                & ") VALUES (" _
                & "@LocationID" _
                & ", @DepartmentID" _
                & ", @AssetSerialNo" _
                & ", @ConditionID" _
                & ", @AssetAdditionalInfo" _
                & ", @MaintenanceID" _
                & ", @AssetUserDefined1" _
                & ", @AssetUserDefined3" _
                & ", @AssetUserDefined2" _
                & ", @AssetUserDefined4" _
                & ", @AssetUserDefined5" _
                & ", @AssetUserDefined6" _
                & ", @AssetUserDefined7" _
                & ", @AssetUserDefined8" _
                & ", @AssetUserDefined9" _
                & ", @AssetUserDefined10" _
                & ", @AssetUserDefined11" _
                & ", @AssetUserDefined12" _
                & ", @AssetUserDefined13" _
                & ", @AssetUserDefined14" _
                & ", @AssetUserDefined15" _
                & ", @AssetTypeID" _
                & ", @AssetNo" _
                & ", @AssetIsDisposed" _
                & ", @AssetPicture" _
                & ", @AssetIsMaintained" _
                & ", @AssetDueBackDate" _
                & ", @AssetIsCheckedOut" _
                & ", @AssetNextMaintenance" _
                & ", @AssetIsConsumable" _
                & ", @AssetCategoryCode" _
                & ", @AssetItemCode" _
                & ", @AssetItemBarCode" _
                & ")"

            ' The command is bound to stTransaction because ADO.NET refuses to run a command on a
            ' connection with a pending local transaction unless the command is enlisted in it.
            ' The Using block disposes the command before the second command is created.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' Non-nullable Long inputs go straight into BigInt parameters, so an unset value
                ' is written as 0 rather than NULL.
                scCommand.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' The Nothing-to-DBNull mapping used for the optional strings below is absent
                ' here, so callers must supply AssetSerialNo, AssetAdditionalInfo and AssetNo. A
                ' Nothing value leaves the parameter unsupplied, and SQL Server then rejects the
                ' command. No size is given, so SqlClient takes the size from each value's length.
                scCommand.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
                scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                scCommand.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo

                ' A nullable input without a value becomes DBNull, which writes SQL NULL. For
                ' example, Nothing stores NULL in MaintenanceID, while 42 is unboxed and stored as
                ' 42.
                If lngMaintenanceID.HasValue = False Then
                    scCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                End If

                ' Only Nothing becomes NULL, so an empty string is stored as an empty string and
                ' can be told apart from NULL when read back.
                If strAssetUserDefined1 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
                End If

                ' UserDefined3 is bound before UserDefined2 here, as it is in the column and
                ' VALUES lists. SqlClient matches parameters by name, so the order of these Add
                ' calls does not affect which column gets which value.
                If strAssetUserDefined3 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
                End If

                If strAssetUserDefined2 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
                End If

                If strAssetUserDefined4 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
                End If

                If strAssetUserDefined5 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
                End If

                If strAssetUserDefined6 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
                End If

                ' UserDefined7 to 10 are Int columns. A Long value would not fit this signature,
                ' so any range check happens in the caller.
                If intAssetUserDefined7.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
                End If

                If intAssetUserDefined8.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
                End If

                If intAssetUserDefined9.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
                End If

                If intAssetUserDefined10.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
                End If

                ' UserDefined11 to 15 use SqlDbType.DateTime, so a Date value outside the SQL
                ' datetime range, such as Date.MinValue, fails when the command runs rather than
                ' here. Passing Nothing instead stores NULL.
                If dtAssetUserDefined11.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
                End If

                If dtAssetUserDefined12.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
                End If

                If dtAssetUserDefined13.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
                End If

                If dtAssetUserDefined14.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
                End If

                If dtAssetUserDefined15.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
                End If

                scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
                scCommand.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
                ' SqlClient sends Bit values as 1 for True and 0 for False.
                scCommand.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed

                ' The picture bytes go into an Image parameter. Nothing stores NULL, while a
                ' zero-length array stores an empty value that is not NULL.
                If abytAssetPicture Is Nothing Then
                    scCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
                End If

                scCommand.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
                ' AssetDueBackDate and AssetNextMaintenance are plain Date values, so they can
                ' never be NULL. An uninitialized Date is Date.MinValue, which the datetime column
                ' rejects, so the caller must pass a real date even when none applies.
                scCommand.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
                scCommand.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
                scCommand.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance

                ' This is a three-state flag: Nothing stores NULL, True stores 1 and False stores
                ' 0. The other Bit columns above have no NULL option.
                If blnAssetIsConsumable.HasValue = False Then
                    scCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
                End If

                If strAssetCategoryCode Is Nothing Then
                    scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                End If

                ' No precision or scale is set on the Decimal parameter, so SqlClient derives them
                ' from the value. The column's own definition then decides whether a value such as
                ' 12.345 is stored as given or rounded.
                If decAssetItemCode.HasValue = False Then
                    scCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
                End If

                If strAssetItemBarCode Is Nothing Then
                    scCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode
                End If

                ' The affected-row count is ignored, so a statement that inserts nothing without
                ' raising an error goes unnoticed here.
                scCommand.ExecuteNonQuery()

            End Using

            'Retrieve the identity of the latest inserted record
            Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' @@Identity is scoped to the session, which is why this query runs on the same
                ' connection and transaction as the insert. It comes back as a numeric that
                ' ExecuteScalar returns as a Decimal, which CLng converts; for example, a new row
                ' with identity 1005 yields 1005. If no identity was generated in the session, the
                ' query returns DBNull, CLng throws, and the Catch below wraps that error.
                lngAssetID = CLng(scCommand.ExecuteScalar())
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it keeps its own type and never reaches the
            ' general handler that would wrap it.
            Throw
        Catch ex As Exception
            ' The wrapper puts the method and table name before the original message and keeps the
            ' original exception as InnerException, so the SQL error number can still be read from
            ' it. No rollback happens here, so the transaction is still pending for the caller.
            Throw New ApplicationException("clseaAsset.Insert: Error inserting record to table ""eaAsset"": " & ex.Message, ex)
        End Try

        ' The value is returned only after both commands have succeeded, so the caller can use it
        ' at once, inside the same transaction, as a foreign key in related inserts.
        Return lngAssetID

    End Function

    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal lngDepartmentID As Long, ByVal strAssetSerialNo As String, ByVal lngConditionID As Long, ByVal strAssetAdditionalInfo As String, ByVal lngMaintenanceID As Long?, ByVal strAssetUserDefined1 As String, ByVal strAssetUserDefined3 As String, ByVal strAssetUserDefined2 As String, ByVal strAssetUserDefined4 As String, ByVal strAssetUserDefined5 As String, ByVal strAssetUserDefined6 As String, ByVal intAssetUserDefined7 As Integer?, ByVal intAssetUserDefined8 As Integer?, ByVal intAssetUserDefined9 As Integer?, ByVal intAssetUserDefined10 As Integer?, ByVal dtAssetUserDefined11 As Date?, ByVal dtAssetUserDefined12 As Date?, ByVal dtAssetUserDefined13 As Date?, ByVal dtAssetUserDefined14 As Date?, ByVal dtAssetUserDefined15 As Date?, ByVal lngAssetTypeID As Long, ByVal strAssetNo As String, ByVal blnAssetIsDisposed As Boolean, ByVal abytAssetPicture As Byte(), ByVal blnAssetIsMaintained As Boolean, ByVal dtAssetDueBackDate As Date, ByVal blnAssetIsCheckedOut As Boolean, ByVal dtAssetNextMaintenance As Date, ByVal blnAssetIsConsumable As Boolean?, ByVal strAssetCategoryCode As String, ByVal decAssetItemCode As Decimal?, ByVal strAssetItemBarCode As String)

        ' Unlike the function form, this needs no local key variable, because no value is read
        ' back from the database.
        Dim strSQL As String

        ' Only the insert runs inside this Try. There is no second command whose failure would
        ' need the same wrapping.
        Try

            'Execute the insert query
            strSQL = "INSERT INTO [eaAsset]" _
                & " ([AssetID]" _
                & ", [LocationID]" _
                & ", [DepartmentID]" _
                & ", [AssetSerialNo]" _
                & ", [ConditionID]" _
                & ", [AssetAdditionalInfo]" _
                & ", [MaintenanceID]" _
                & ", [AssetUserDefined1]" _
                & ", [AssetUserDefined3]" _
                & ", [AssetUserDefined2]" _
                & ", [AssetUserDefined4]" _
                & ", [AssetUserDefined5]" _
                & ", [AssetUserDefined6]" _
                & ", [AssetUserDefined7]" _
                & ", [AssetUserDefined8]" _
                & ", [AssetUserDefined9]" _
                & ", [AssetUserDefined10]" _
                & ", [AssetUserDefined11]" _
                & ", [AssetUserDefined12]" _
                & ", [AssetUserDefined13]" _
                & ", [AssetUserDefined14]" _
                & ", [AssetUserDefined15]" _
                & ", [AssetTypeID]" _
                & ", [AssetNo]" _
                & ", [AssetIsDisposed]" _
                & ", [AssetPicture]" _
                & ", [AssetIsMaintained]" _
                & ", [AssetDueBackDate]" _
                & ", [AssetIsCheckedOut]" _
                & ", [AssetNextMaintenance]" _
                & ", [AssetIsConsumable]" _
                & ", [AssetCategoryCode]" _
                & ", [AssetItemCode]" _
                & ", [AssetItemBarCode]" _
                & ") VALUES (" _
                & "@AssetID" _
                & ", @LocationID" _
                & ", @DepartmentID" _
                & ", @AssetSerialNo" _
                & ", @ConditionID" _
                & ", @AssetAdditionalInfo" _
                & ", @MaintenanceID" _
                & ", @AssetUserDefined1" _
                & ", @AssetUserDefined3" _
                & ", @AssetUserDefined2" _
                & ", @AssetUserDefined4" _
                & ", @AssetUserDefined5" _
                & ", @AssetUserDefined6" _
                & ", @AssetUserDefined7" _
                & ", @AssetUserDefined8" _
                & ", @AssetUserDefined9" _
                & ", @AssetUserDefined10" _
                & ", @AssetUserDefined11" _
                & ", @AssetUserDefined12" _
                & ", @AssetUserDefined13" _
                & ", @AssetUserDefined14" _
                & ", @AssetUserDefined15" _
                & ", @AssetTypeID" _
                & ", @AssetNo" _
                & ", @AssetIsDisposed" _
                & ", @AssetPicture" _
                & ", @AssetIsMaintained" _
                & ", @AssetDueBackDate" _
                & ", @AssetIsCheckedOut" _
                & ", @AssetNextMaintenance" _
                & ", @AssetIsConsumable" _
                & ", @AssetCategoryCode" _
                & ", @AssetItemCode" _
                & ", @AssetItemBarCode" _
                & ")"

            ' The command is enlisted in the caller's transaction for the same reason as in the
            ' function form, so this row commits or rolls back together with the caller's other
            ' work.
            Using scCommand As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's key is bound as BigInt. If another row already has this key and a
                ' unique or primary key constraint covers AssetID, SQL Server rejects the insert,
                ' and the Catch below wraps that error.
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
                scCommand.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' The same precondition holds as in the function form: AssetSerialNo,
                ' AssetAdditionalInfo and AssetNo get no DBNull mapping, so callers must pass
                ' non-Nothing strings.
                scCommand.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
                scCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
                scCommand.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo

                ' The nullable handling from here down to AssetItemBarCode matches the function
                ' form input for input, so the two overloads store identical rows apart from where
                ' the key comes from.
                If lngMaintenanceID.HasValue = False Then
                    scCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
                End If

                If strAssetUserDefined1 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
                End If

                ' UserDefined3 again comes before UserDefined2 in both SQL lists. Because binding
                ' is by name, the column each value lands in depends only on the parameter names,
                ' not on where they appear.
                If strAssetUserDefined3 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
                End If

                If strAssetUserDefined2 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
                End If

                If strAssetUserDefined4 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
                End If

                If strAssetUserDefined5 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
                End If

                If strAssetUserDefined6 Is Nothing Then
                    scCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
                End If

                If intAssetUserDefined7.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
                End If

                If intAssetUserDefined8.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
                End If

                If intAssetUserDefined9.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
                End If

                If intAssetUserDefined10.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
                End If

                ' The datetime range limits for UserDefined11 to 15 apply here too, and an
                ' out-of-range date fails only at ExecuteNonQuery.
                If dtAssetUserDefined11.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
                End If

                If dtAssetUserDefined12.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
                End If

                If dtAssetUserDefined13.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
                End If

                If dtAssetUserDefined14.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
                End If

                If dtAssetUserDefined15.HasValue = False Then
                    scCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
                End If

                scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
                scCommand.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
                scCommand.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed

                ' As in the function form, an empty byte array is stored as empty data, and only
                ' Nothing becomes NULL.
                If abytAssetPicture Is Nothing Then
                    scCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
                End If

                scCommand.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
                ' Both plain Date inputs must be real dates within the datetime range, because
                ' they always produce a value and can never produce NULL.
                scCommand.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
                scCommand.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
                scCommand.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance

                If blnAssetIsConsumable.HasValue = False Then
                    scCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
                End If

                If strAssetCategoryCode Is Nothing Then
                    scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                End If

                ' Precision and scale are again inferred from the value, since the parameter
                ' leaves them unset.
                If decAssetItemCode.HasValue = False Then
                    scCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
                End If

                If strAssetItemBarCode Is Nothing Then
                    scCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode
                End If

                ' No identity read follows, so this overload does not touch @@Identity or the
                ' session's last identity value. The key the caller passed is the one written.
                scCommand.ExecuteNonQuery()

            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped, as in the function form.
            Throw
        Catch ex As Exception
            ' The error message text is the same as in the function form, so the message alone
            ' does not show which overload failed; the inner exception and the stack trace do.
            Throw New ApplicationException("clseaAsset.Insert: Error inserting record to table ""eaAsset"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#End Region

End Class
