' Two Insert overloads write one row into the eaAsset table through a SqlConnection the caller
' supplies and keeps ownership of. Neither overload opens, closes or disposes that connection, so
' it must already be open. The Function lets the database assign the key and reads it back with a
' second command on the same connection; the Sub takes AssetID from the caller and returns
' nothing. Both build one parameterized INSERT whose placeholders are filled by name: Nothing in
' an optional argument becomes DBNull so its column gets NULL, while required arguments are bound
' as given. Any failure other than a thread abort comes back as an ApplicationException naming the
' method and table, with the original exception inside.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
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
                            ByVal intAssetUserDefined7 As Integer?, _
                            ByVal intAssetUserDefined8 As Integer?, _
                            ByVal intAssetUserDefined9 As Integer?, _
                            ByVal intAssetUserDefined10 As Integer?, _
                            ByVal dtAssetUserDefined11 As Date?, _
                            ByVal dtAssetUserDefined12 As Date?, _
                            ByVal dtAssetUserDefined13 As Date?, _
                            ByVal dtAssetUserDefined14 As Date?, _
                            ByVal dtAssetUserDefined15 As Date?, _
                            ByVal lngAssetTypeID As Long, _
                            ByVal strAssetNo As String, _
                            ByVal blnAssetIsDisposed As Boolean, _
                            ByVal abytAssetPicture As Byte(), _
                            ByVal blnAssetIsMaintained As Boolean, _
                            ByVal dtAssetDueBackDate As Date, _
                            ByVal blnAssetIsCheckedOut As Boolean, _
                            ByVal dtAssetNextMaintenance As Date, _
                            ByVal blnAssetIsConsumable As Boolean?, _
                            ByVal strAssetCategoryCode As String, _
                            ByVal decAssetItemCode As Decimal?, _
                            ByVal strAssetItemBarCode As String) As Long

    '**
    '** Insert a record into the "eaAsset" table.
    '**
    Try

      ' Define the INSERT query.
      Dim strSQL As String = "INSERT INTO [eaAsset] ([LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]) VALUES (@LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetPicture, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode)"

      ' Create the Command object.
      Using secCommand As New SqlCommand(strSQL, scConnection)

        ' Add the parameters.
        secCommand.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
        ' The Long keys (LocationID, DepartmentID, ConditionID and later AssetTypeID) have no NULL
        ' path, so a value of 0 is sent as 0. Whether such a row is accepted then depends on the
        ' table's constraints, not on this code.
        secCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
        ' AssetSerialNo, AssetAdditionalInfo and, further down, AssetNo are bound without a
        ' Nothing check. SqlClient treats a parameter whose Value is Nothing as not supplied and
        ' the INSERT fails, so callers must pass a string; an empty string is stored as an empty
        ' value, not NULL. NVarChar is given no size, so SqlClient sizes each parameter from the
        ' string's length.
        secCommand.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
        secCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
        secCommand.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo
        ' Each single-line If adds the parameter in exactly one branch, so the command ends up
        ' with one @MaintenanceID either way. Nothing becomes DBNull and stores NULL, while 7 is
        ' unwrapped and stored as BIGINT 7. Every optional column below follows this pattern.
        If lngMaintenanceID Is Nothing Then secCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value Else secCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
        If strAssetUserDefined1 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
        ' The signature, column list and VALUES list all put AssetUserDefined3 before
        ' AssetUserDefined2. Binding is by parameter name, so the row is still correct, but a
        ' caller passing arguments by position must give the third user-defined value ninth and
        ' the second one tenth.
        If strAssetUserDefined3 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
        If strAssetUserDefined2 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
        If strAssetUserDefined4 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
        If strAssetUserDefined5 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
        If strAssetUserDefined6 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
        ' Integer? maps to INT, so the whole Int32 range fits. Nothing stores NULL, while 0 is a
        ' real value and stores 0.
        If intAssetUserDefined7 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
        If intAssetUserDefined8 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
        If intAssetUserDefined9 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
        If intAssetUserDefined10 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
        ' SqlDbType.DateTime keeps time in steps of about 3.33 milliseconds, so a value read back
        ' can differ from the one passed: 12:00:00.001 is stored as 12:00:00.000.
        If dtAssetUserDefined11 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
        If dtAssetUserDefined12 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
        If dtAssetUserDefined13 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
        If dtAssetUserDefined14 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
        If dtAssetUserDefined15 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
        secCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        secCommand.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
        ' Each Boolean is sent as a BIT, True as 1 and False as 0. This flag, AssetIsMaintained
        ' and AssetIsCheckedOut have no NULL path.
        secCommand.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed
        ' The picture is sent as an IMAGE of whatever length the array has. Only Nothing stores
        ' NULL, so a zero-length array stores an empty binary value instead.
        If abytAssetPicture Is Nothing Then secCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
        secCommand.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
        ' Unlike in the Sub overload, this Date has no NULL path and is always sent. The default
        ' Date (year 1) falls outside what DATETIME can hold, so SqlClient throws before the row
        ' is written and the caller sees the wrapped ApplicationException.
        secCommand.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
        secCommand.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
        ' The same precondition applies here: callers with no maintenance date still have to pass
        ' a real date within the DATETIME range.
        secCommand.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance
        ' Boolean? gives three stored states: True as 1, False as 0 and Nothing as NULL, so NULL
        ' here is distinct from False.
        If blnAssetIsConsumable Is Nothing Then secCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
        If strAssetCategoryCode Is Nothing Then secCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
        ' No precision or scale is set, so SqlClient derives them from the value and the column's
        ' own type decides what is kept. SQL Server rounds extra decimal places to the column's
        ' scale and raises an overflow error if the integer part is too large.
        If decAssetItemCode Is Nothing Then secCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
        ' After this line each of the 33 placeholders in strSQL has exactly one parameter. Adding
        ' a column needs an entry in the column list, one in VALUES and one Add call here;
        ' otherwise SQL Server reports the unmatched placeholder as an undeclared scalar variable.
        If strAssetItemBarCode Is Nothing Then secCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode

        ' Execute the query.
        secCommand.ExecuteNonQuery()

      End Using

      ' Get the ID assigned to the new record.
      ' FYI "SELECT @@Identity" works only with tables that use an IDENTITY column.
      Using secCommand As New SqlCommand("SELECT @@Identity", scConnection)

        ' Execute the query.
        Insert = CLng(secCommand.ExecuteScalar())

      End Using

    Catch ex As System.Threading.ThreadAbortException
      ' This clause is caught before the general clause, which would also match it, so a thread
      ' abort leaves unwrapped. Throw without an argument keeps the original stack trace.
      Throw
    Catch ex As Exception
      ' Every other exception, whether a SqlException from either command or the cast failure
      ' above, is rethrown as an ApplicationException. Its message starts with the method and
      ' table name and ends with the original message, and its InnerException holds the original
      ' for its details.
      Throw New ApplicationException("clseaAsset.Insert: Error inserting record to table ""eaAsset"": " & ex.Message, ex)
    End Try

  End Function


  ''' <summary>
  ''' Inserts a row with an AssetID chosen by the caller instead of reading one back, so it runs no
  ''' second query and returns nothing. If AssetID is an IDENTITY column, SQL Server rejects the
  ''' explicit value unless IDENTITY_INSERT is ON for eaAsset in this session, and a duplicate
  ''' AssetID fails on any unique key over it. It accepts Nothing for AssetDueBackDate and
  ''' AssetNextMaintenance, which the Function does not. Every other argument is handled exactly as
  ''' in the Function, so a change to one column's handling has to be made in both overloads.
  ''' </summary>
  Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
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
                          ByVal intAssetUserDefined7 As Integer?, _
                          ByVal intAssetUserDefined8 As Integer?, _
                          ByVal intAssetUserDefined9 As Integer?, _
                          ByVal intAssetUserDefined10 As Integer?, _
                          ByVal dtAssetUserDefined11 As Date?, _
                          ByVal dtAssetUserDefined12 As Date?, _
                          ByVal dtAssetUserDefined13 As Date?, _
                          ByVal dtAssetUserDefined14 As Date?, _
                          ByVal dtAssetUserDefined15 As Date?, _
                          ByVal lngAssetTypeID As Long, _
                          ByVal strAssetNo As String, _
                          ByVal blnAssetIsDisposed As Boolean, _
                          ByVal abytAssetPicture As Byte(), _
                          ByVal blnAssetIsMaintained As Boolean, _
                          ByVal dtAssetDueBackDate As Date?, _
                          ByVal blnAssetIsCheckedOut As Boolean, _
                          ByVal dtAssetNextMaintenance As Date?, _
                          ByVal blnAssetIsConsumable As Boolean?, _
                          ByVal strAssetCategoryCode As String, _
                          ByVal decAssetItemCode As Decimal?, _
                          ByVal strAssetItemBarCode As String)

    '**
    '** Insert a record into the "eaAsset" table.
    '**
    Try

      ' Define the INSERT query.
      Dim strSQL As String = "INSERT INTO [eaAsset] ([AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode]) VALUES (@AssetID, @LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetPicture, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode)"

      ' Create the Command object.
      Using secCommand As New SqlCommand(strSQL, scConnection)

        ' Add the parameters.
        secCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID
        secCommand.Parameters.Add("@LocationID", SqlDbType.BigInt).Value = lngLocationID
        secCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
        ' AssetSerialNo follows the same rule as in the Function: Nothing here makes the INSERT
        ' fail as a missing parameter rather than store NULL.
        secCommand.Parameters.Add("@AssetSerialNo", SqlDbType.NVarChar).Value = strAssetSerialNo
        secCommand.Parameters.Add("@ConditionID", SqlDbType.BigInt).Value = lngConditionID
        secCommand.Parameters.Add("@AssetAdditionalInfo", SqlDbType.NVarChar).Value = strAssetAdditionalInfo
        If lngMaintenanceID Is Nothing Then secCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = DBNull.Value Else secCommand.Parameters.Add("@MaintenanceID", SqlDbType.BigInt).Value = lngMaintenanceID
        If strAssetUserDefined1 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined1", SqlDbType.NVarChar).Value = strAssetUserDefined1
        If strAssetUserDefined3 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined3", SqlDbType.NVarChar).Value = strAssetUserDefined3
        If strAssetUserDefined2 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined2", SqlDbType.NVarChar).Value = strAssetUserDefined2
        If strAssetUserDefined4 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined4", SqlDbType.NVarChar).Value = strAssetUserDefined4
        If strAssetUserDefined5 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined5", SqlDbType.NVarChar).Value = strAssetUserDefined5
        If strAssetUserDefined6 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined6", SqlDbType.NVarChar).Value = strAssetUserDefined6
        ' Only Nothing is turned into NULL in these optional columns; 0, an empty string or a
        ' zero-length array are stored as values, so callers that mean "no value" must pass
        ' Nothing.
        If intAssetUserDefined7 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined7", SqlDbType.Int).Value = intAssetUserDefined7
        If intAssetUserDefined8 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined8", SqlDbType.Int).Value = intAssetUserDefined8
        If intAssetUserDefined9 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined9", SqlDbType.Int).Value = intAssetUserDefined9
        If intAssetUserDefined10 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined10", SqlDbType.Int).Value = intAssetUserDefined10
        If dtAssetUserDefined11 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined11", SqlDbType.DateTime).Value = dtAssetUserDefined11
        If dtAssetUserDefined12 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined12", SqlDbType.DateTime).Value = dtAssetUserDefined12
        If dtAssetUserDefined13 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined13", SqlDbType.DateTime).Value = dtAssetUserDefined13
        If dtAssetUserDefined14 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined14", SqlDbType.DateTime).Value = dtAssetUserDefined14
        If dtAssetUserDefined15 Is Nothing Then secCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetUserDefined15", SqlDbType.DateTime).Value = dtAssetUserDefined15
        secCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        secCommand.Parameters.Add("@AssetNo", SqlDbType.NVarChar).Value = strAssetNo
        secCommand.Parameters.Add("@AssetIsDisposed", SqlDbType.Bit).Value = blnAssetIsDisposed
        If abytAssetPicture Is Nothing Then secCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetPicture", SqlDbType.Image).Value = abytAssetPicture
        secCommand.Parameters.Add("@AssetIsMaintained", SqlDbType.Bit).Value = blnAssetIsMaintained
        ' Nothing gives NULL, as for an asset that is not checked out. A date must lie between
        ' 1753-01-01 and 9999-12-31, and so must AssetNextMaintenance below.
        If dtAssetDueBackDate Is Nothing Then secCommand.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetDueBackDate", SqlDbType.DateTime).Value = dtAssetDueBackDate
        ' Nothing here ties the flag to the due-back date. True with a Nothing date stores 1
        ' beside a NULL AssetDueBackDate, and False with a date stores both as given.
        secCommand.Parameters.Add("@AssetIsCheckedOut", SqlDbType.Bit).Value = blnAssetIsCheckedOut
        ' Follows the same pattern as the due-back date above. The range rule from that comment
        ' applies only when a value is passed, since Nothing is stored as NULL without any date
        ' conversion.
        If dtAssetNextMaintenance Is Nothing Then secCommand.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetNextMaintenance", SqlDbType.DateTime).Value = dtAssetNextMaintenance
        If blnAssetIsConsumable Is Nothing Then secCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetIsConsumable", SqlDbType.Bit).Value = blnAssetIsConsumable
        If strAssetCategoryCode Is Nothing Then secCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
        ' As in the Function, AssetItemCode's precision and scale come from the value, and the
        ' column's type decides rounding.
        If decAssetItemCode Is Nothing Then secCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetItemCode", SqlDbType.Decimal).Value = decAssetItemCode
        ' After this line each of the 34 placeholders has its parameter, one more than in the
        ' Function because of @AssetID.
        If strAssetItemBarCode Is Nothing Then secCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = DBNull.Value Else secCommand.Parameters.Add("@AssetItemBarCode", SqlDbType.NVarChar).Value = strAssetItemBarCode

        ' Execute the query.
        secCommand.ExecuteNonQuery()

      End Using


    Catch ex As System.Threading.ThreadAbortException
      ' This clause must come first for the same reason as in the Function, or the general clause
      ' below would wrap the abort.
      Throw
    Catch ex As Exception
      ' Uses the same message prefix as the Function. The InnerException carries the SQL Server
      ' error, for example a duplicate-key error on AssetID.
      Throw New ApplicationException("clseaAsset.Insert: Error inserting record to table ""eaAsset"": " & ex.Message, ex)
    End Try

  End Sub

End Class
