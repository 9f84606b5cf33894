' Writes one row to the eaAsset table with a parameterized INSERT, using a new connection built
' from ApplicationVariables.gConnectionString on each call. The Function overload lets the
' database generate the key and reads it back with SELECT @@Identity on the same open connection.
' The Sub overload supplies the key itself by switching IDENTITY_INSERT on and off around the
' INSERT in one batch. Both send Nothing for an optional argument as DBNull, which stores SQL
' NULL. Both wrap any failure except ThreadAbortException in an ApplicationException that names
' the method and the table. UserDefined3 comes before UserDefined2 in every column list, value
' list and binding sequence, so all three must change together when a field is edited.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaAsset

#Region "Insert Records"

  ''' <summary>
  ''' Inserts a row and returns its database-generated key as a Long. Each Nullable or reference
  ''' argument that is Nothing becomes NULL. strAssetSerialNo, strAssetAdditionalInfo and strAssetNo
  ''' are bound without that check, so callers must pass real strings for them: SqlClient treats a
  ''' parameter whose Value is Nothing as not supplied, and the statement then fails. The plain
  ''' Boolean and Date arguments are always sent as given.
  ''' </summary>
  Friend Shared Function Insert(ByVal lngLocationID As Long, _
   ByVal lngDepartmentID As Long, _
   ByVal strAssetSerialNo As String, _
   ByVal lngConditionID As Long, _
   ByVal strAssetAdditionalInfo As String, _
   ByVal lngMaintenanceID As Nullable(Of Long), _
   ByVal strAssetUserDefined1 As String, _
   ByVal strAssetUserDefined3 As String, _
   ByVal strAssetUserDefined2 As String, _
   ByVal strAssetUserDefined4 As String, _
   ByVal strAssetUserDefined5 As String, _
   ByVal strAssetUserDefined6 As String, _
   ByVal intAssetUserDefined7 As Nullable(Of Integer), _
   ByVal intAssetUserDefined8 As Nullable(Of Integer), _
   ByVal intAssetUserDefined9 As Nullable(Of Integer), _
   ByVal intAssetUserDefined10 As Nullable(Of Integer), _
   ByVal dtAssetUserDefined11 As Nullable(Of Date), _
   ByVal dtAssetUserDefined12 As Nullable(Of Date), _
   ByVal dtAssetUserDefined13 As Nullable(Of Date), _
   ByVal dtAssetUserDefined14 As Nullable(Of Date), _
   ByVal dtAssetUserDefined15 As Nullable(Of Date), _
   ByVal lngAssetTypeID As Long, _
   ByVal strAssetNo As String, _
   ByVal blnAssetIsDisposed As Boolean, _
   ByVal abytAssetPicture() As Byte, _
   ByVal blnAssetIsMaintained As Boolean, _
   ByVal dtAssetDueBackDate As Date, _
   ByVal blnAssetIsCheckedOut As Boolean, _
   ByVal dtAssetNextMaintenance As Date, _
   ByVal blnAssetIsConsumable As Nullable(Of Boolean), _
   ByVal strAssetCategoryCode As String, _
   ByVal decAssetItemCode As Nullable(Of Decimal), _
   ByVal strAssetItemBarCode As String) As Long

    ' Every failure inside this block reaches one of the two handlers at the end. The caller
    ' therefore sees either the raw ThreadAbortException or an ApplicationException that wraps the
    ' original error.
    Try

      ' Built once, then used as the command text. Values never enter this string; each one is
      ' bound through a named parameter.
      Dim strSQL As String

      ' The column list and the VALUES list pair up by position, 33 entries each. The @ names must
      ' keep matching the parameters added below. Adding a column means editing the column list,
      ' the value list and the binding block together.
      strSQL = "INSERT INTO [eaAsset] " & _
       "([LocationID], " & _
       "[DepartmentID], " & _
       "[AssetSerialNo], " & _
       "[ConditionID], " & _
       "[AssetAdditionalInfo], " & _
       "[MaintenanceID], " & _
       "[AssetUserDefined1], " & _
       "[AssetUserDefined3], " & _
       "[AssetUserDefined2], " & _
       "[AssetUserDefined4], " & _
       "[AssetUserDefined5], " & _
       "[AssetUserDefined6], " & _
       "[AssetUserDefined7], " & _
       "[AssetUserDefined8], " & _
       "[AssetUserDefined9], " & _
       "[AssetUserDefined10], " & _
       "[AssetUserDefined11], " & _
       "[AssetUserDefined12], " & _
       "[AssetUserDefined13], " & _
       "[AssetUserDefined14], " & _
       "[AssetUserDefined15], " & _
       "[AssetTypeID], " & _
       "[AssetNo], " & _
       "[AssetIsDisposed], " & _
       "[AssetPicture], " & _
       "[AssetIsMaintained], " & _
       "[AssetDueBackDate], " & _
       "[AssetIsCheckedOut], " & _
       "[AssetNextMaintenance], " & _
       "[AssetIsConsumable], " & _
       "[AssetCategoryCode], " & _
       "[AssetItemCode], " & _
       "[AssetItemBarCode]) " & _
       "VALUES " & _
       "(@LocationID, " & _
       "@DepartmentID, " & _
       "@AssetSerialNo, " & _
       "@ConditionID, " & _
       "@AssetAdditionalInfo, " & _
       "@MaintenanceID, " & _
       "@AssetUserDefined1, " & _
       "@AssetUserDefined3, " & _
       "@AssetUserDefined2, " & _
       "@AssetUserDefined4, " & _
       "@AssetUserDefined5, " & _
       "@AssetUserDefined6, " & _
       "@AssetUserDefined7, " & _
       "@AssetUserDefined8, " & _
       "@AssetUserDefined9, " & _
       "@AssetUserDefined10, " & _
       "@AssetUserDefined11, " & _
       "@AssetUserDefined12, " & _
       "@AssetUserDefined13, " & _
       "@AssetUserDefined14, " & _
       "@AssetUserDefined15, " & _
       "@AssetTypeID, " & _
       "@AssetNo, " & _
       "@AssetIsDisposed, " & _
       "@AssetPicture, " & _
       "@AssetIsMaintained, " & _
       "@AssetDueBackDate, " & _
       "@AssetIsCheckedOut, " & _
       "@AssetNextMaintenance, " & _
       "@AssetIsConsumable, " & _
       "@AssetCategoryCode, " & _
       "@AssetItemCode, " & _
       "@AssetItemBarCode)"

      ' Disposing the connection closes it even when an exception leaves the block early, so a
      ' failed insert does not hold a pooled connection open.
      Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

        ' The connection must stay open from the INSERT through the identity query. @@Identity is
        ' scoped to the session, and a second connection would not see the value this insert
        ' generated.
        cnn.Open()

        ' The command exists only for the INSERT. The identity lookup below uses its own command
        ' on the same connection.
        Using cmd As New SqlClient.SqlCommand
          cmd.Connection = cnn
          cmd.CommandType = CommandType.Text
          cmd.CommandText = strSQL

          ' One name variable and one parameter reference are reused for every binding. Each Add
          ' call returns the newly created parameter, and its Value is set right after.
          Dim strParamName As String
          Dim paramDef As SqlClient.SqlParameter

          strParamName = "@LocationID"
          ' BigInt matches the 64-bit Long argument, so no narrowing occurs on the way to the
          ' database.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngLocationID

          strParamName = "@DepartmentID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngDepartmentID

          strParamName = "@AssetSerialNo"
          ' No size is given for NVarChar, so SqlClient infers it from the string being sent. A
          ' string longer than the column allows fails at the database, not here.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetSerialNo

          strParamName = "@ConditionID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngConditionID

          strParamName = "@AssetAdditionalInfo"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetAdditionalInfo

          strParamName = "@MaintenanceID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          ' For a Nullable(Of Long), Is Nothing is true when the argument has no value. For
          ' example, passing Nothing stores NULL in MaintenanceID, while passing 0 stores the
          ' number 0.
          If lngMaintenanceID Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = lngMaintenanceID
          End If

          strParamName = "@AssetUserDefined1"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          ' Only Nothing becomes NULL. An empty string is stored as an empty string, so "" and
          ' Nothing produce different rows.
          If strAssetUserDefined1 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined1
          End If

          ' UserDefined3 is bound before UserDefined2, matching the order of the SQL lists above.
          ' Because binding is by name, the order here does not change which value lands in which
          ' column.
          strParamName = "@AssetUserDefined3"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined3 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined3
          End If

          strParamName = "@AssetUserDefined2"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined2 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined2
          End If

          strParamName = "@AssetUserDefined4"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined4 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined4
          End If

          strParamName = "@AssetUserDefined5"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined5 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined5
          End If

          strParamName = "@AssetUserDefined6"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined6 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined6
          End If

          strParamName = "@AssetUserDefined7"
          ' UserDefined7 through 10 are Int columns. A Nullable(Of Integer) with a value is boxed
          ' as a plain Integer when assigned to Value.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined7 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined7
          End If

          strParamName = "@AssetUserDefined8"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined8 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined8
          End If

          strParamName = "@AssetUserDefined9"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined9 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined9
          End If

          strParamName = "@AssetUserDefined10"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined10 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined10
          End If

          strParamName = "@AssetUserDefined11"
          ' UserDefined11 through 15 use SqlDbType.DateTime. A Date outside the range that type
          ' accepts, such as an uninitialized Date, raises an error when the command runs.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined11 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined11
          End If

          strParamName = "@AssetUserDefined12"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined12 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined12
          End If

          strParamName = "@AssetUserDefined13"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined13 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined13
          End If

          strParamName = "@AssetUserDefined14"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined14 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined14
          End If

          strParamName = "@AssetUserDefined15"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined15 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined15
          End If

          strParamName = "@AssetTypeID"
          ' AssetTypeID is a plain Long with no NULL path. Every inserted row gets the value the
          ' caller passed, including 0 if the caller left it at its default.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngAssetTypeID

          strParamName = "@AssetNo"
          ' AssetNo has no Nothing check, so it must be a real string. An empty string is stored
          ' as empty.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetNo

          strParamName = "@AssetIsDisposed"
          ' Bit parameters take the Boolean directly: True is stored as 1 and False as 0.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsDisposed

          strParamName = "@AssetPicture"
          ' The picture bytes are bound as SqlDbType.Image. Nothing stores NULL, while a
          ' zero-length array stores an empty binary value, not NULL.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Image)
          If abytAssetPicture Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = abytAssetPicture
          End If

          strParamName = "@AssetIsMaintained"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsMaintained

          strParamName = "@AssetDueBackDate"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          ' The due-back date is a non-nullable Date sent as is. Callers have no way to store NULL
          ' here and must pass a date inside the DateTime range.
          paramDef.Value = dtAssetDueBackDate

          strParamName = "@AssetIsCheckedOut"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsCheckedOut

          strParamName = "@AssetNextMaintenance"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          ' Same rule as the due-back date: the next-maintenance date is always written and must
          ' be a valid DateTime value.
          paramDef.Value = dtAssetNextMaintenance

          strParamName = "@AssetIsConsumable"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          ' Nullable(Of Boolean) gives three stored states. Nothing stores NULL, True stores 1 and
          ' False stores 0.
          If blnAssetIsConsumable Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = blnAssetIsConsumable
          End If

          strParamName = "@AssetCategoryCode"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetCategoryCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetCategoryCode
          End If

          strParamName = "@AssetItemCode"
          ' The Decimal parameter has no precision or scale set, so they come from the value sent.
          ' Nothing stores NULL.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Decimal)
          If decAssetItemCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = decAssetItemCode
          End If

          strParamName = "@AssetItemBarCode"
          ' The bar code follows the same rule as the other optional strings. Nothing becomes NULL
          ' and any other string, including an empty one, is stored as given.
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetItemBarCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetItemBarCode
          End If

          ' Runs the INSERT. If it throws, for example on a constraint violation, the identity
          ' lookup below is skipped and the error goes to the general handler.
          cmd.ExecuteNonQuery()

        End Using

        'Get the last inserted identity value
        Using cmdGetID As New SqlClient.SqlCommand("SELECT @@Identity", cnn)
          ' @@Identity returns the last identity value generated in this session, on any table.
          ' That is why it runs straight after the INSERT on the same open connection. CLng turns
          ' the scalar into the return value. A DBNull result would make CLng throw, and that
          ' error is wrapped below like any other.
          Insert = CLng(cmdGetID.ExecuteScalar)
        End Using

        ' Closes the connection before disposal. If an exception skips this line, the enclosing
        ' Using still closes it.
        cnn.Close()

      End Using

    Catch ex As Threading.ThreadAbortException
      ' Rethrown unchanged so the general handler below cannot wrap it. Callers keep seeing it as
      ' a ThreadAbortException.
      Throw
    Catch ex As Exception
      ' The original exception is kept as InnerException. Its message is appended after the method
      ' and table names, so callers get context without losing the root error.
      Throw New ApplicationException("clseaAsset.Insert: " & _
       "Error inserting record to table ""eaAsset"": " & _
       ex.Message, ex)

    End Try

  End Function

  ''' <summary>
  ''' Inserts a row whose AssetID the caller chooses, instead of letting the database assign one,
  ''' and returns nothing. Apart from the explicit AssetID, the arguments, their NULL rules and
  ''' their preconditions are the same as in the Function overload.
  ''' </summary>
  Friend Shared Sub Insert(ByVal lngAssetID As Long, _
  ByVal lngLocationID As Long, _
  ByVal lngDepartmentID As Long, _
  ByVal strAssetSerialNo As String, _
  ByVal lngConditionID As Long, _
  ByVal strAssetAdditionalInfo As String, _
  ByVal lngMaintenanceID As Nullable(Of Long), _
  ByVal strAssetUserDefined1 As String, _
  ByVal strAssetUserDefined3 As String, _
  ByVal strAssetUserDefined2 As String, _
  ByVal strAssetUserDefined4 As String, _
  ByVal strAssetUserDefined5 As String, _
  ByVal strAssetUserDefined6 As String, _
  ByVal intAssetUserDefined7 As Nullable(Of Integer), _
  ByVal intAssetUserDefined8 As Nullable(Of Integer), _
  ByVal intAssetUserDefined9 As Nullable(Of Integer), _
  ByVal intAssetUserDefined10 As Nullable(Of Integer), _
  ByVal dtAssetUserDefined11 As Nullable(Of Date), _
  ByVal dtAssetUserDefined12 As Nullable(Of Date), _
  ByVal dtAssetUserDefined13 As Nullable(Of Date), _
  ByVal dtAssetUserDefined14 As Nullable(Of Date), _
  ByVal dtAssetUserDefined15 As Nullable(Of Date), _
  ByVal lngAssetTypeID As Long, _
  ByVal strAssetNo As String, _
  ByVal blnAssetIsDisposed As Boolean, _
  ByVal abytAssetPicture() As Byte, _
  ByVal blnAssetIsMaintained As Boolean, _
  ByVal dtAssetDueBackDate As Date, _
  ByVal blnAssetIsCheckedOut As Boolean, _
  ByVal dtAssetNextMaintenance As Date, _
  ByVal blnAssetIsConsumable As Nullable(Of Boolean), _
  ByVal strAssetCategoryCode As String, _
  ByVal decAssetItemCode As Nullable(Of Decimal), _
  ByVal strAssetItemBarCode As String)

    ' As in the other overload, failures are split between a rethrow for ThreadAbortException and
    ' wrapping for everything else.
    Try

      Dim strSQL As String

      ' Three statements run in one batch on one command, so SET IDENTITY_INSERT ON applies to the
      ' same session as the INSERT, and the final statement turns it off again. The login needs
      ' permission to change IDENTITY_INSERT on this table. Only one table per session can have it
      ' on at a time. If the explicit ID is above the table's current identity value, for example
      ' 500 against a current 120, later generated keys continue from 500.
      strSQL = "SET IDENTITY_INSERT [eaAsset] ON; INSERT INTO [eaAsset] " & _
      "([AssetID], " & _
       "[LocationID], " & _
       "[DepartmentID], " & _
       "[AssetSerialNo], " & _
       "[ConditionID], " & _
       "[AssetAdditionalInfo], " & _
       "[MaintenanceID], " & _
       "[AssetUserDefined1], " & _
       "[AssetUserDefined3], " & _
       "[AssetUserDefined2], " & _
       "[AssetUserDefined4], " & _
       "[AssetUserDefined5], " & _
       "[AssetUserDefined6], " & _
       "[AssetUserDefined7], " & _
       "[AssetUserDefined8], " & _
       "[AssetUserDefined9], " & _
       "[AssetUserDefined10], " & _
       "[AssetUserDefined11], " & _
       "[AssetUserDefined12], " & _
       "[AssetUserDefined13], " & _
       "[AssetUserDefined14], " & _
       "[AssetUserDefined15], " & _
       "[AssetTypeID], " & _
       "[AssetNo], " & _
       "[AssetIsDisposed], " & _
       "[AssetPicture], " & _
       "[AssetIsMaintained], " & _
       "[AssetDueBackDate], " & _
       "[AssetIsCheckedOut], " & _
       "[AssetNextMaintenance], " & _
       "[AssetIsConsumable], " & _
       "[AssetCategoryCode], " & _
       "[AssetItemCode], " & _
       "[AssetItemBarCode]) " & _
       "VALUES " & _
       "(@AssetID, " & _
       "@LocationID, " & _
       "@DepartmentID, " & _
       "@AssetSerialNo, " & _
       "@ConditionID, " & _
       "@AssetAdditionalInfo, " & _
       "@MaintenanceID, " & _
       "@AssetUserDefined1, " & _
       "@AssetUserDefined3, " & _
       "@AssetUserDefined2, " & _
       "@AssetUserDefined4, " & _
       "@AssetUserDefined5, " & _
       "@AssetUserDefined6, " & _
       "@AssetUserDefined7, " & _
       "@AssetUserDefined8, " & _
       "@AssetUserDefined9, " & _
       "@AssetUserDefined10, " & _
       "@AssetUserDefined11, " & _
       "@AssetUserDefined12, " & _
       "@AssetUserDefined13, " & _
       "@AssetUserDefined14, " & _
       "@AssetUserDefined15, " & _
       "@AssetTypeID, " & _
       "@AssetNo, " & _
       "@AssetIsDisposed, " & _
       "@AssetPicture, " & _
       "@AssetIsMaintained, " & _
       "@AssetDueBackDate, " & _
       "@AssetIsCheckedOut, " & _
       "@AssetNextMaintenance, " & _
       "@AssetIsConsumable, " & _
       "@AssetCategoryCode, " & _
       "@AssetItemCode, " & _
       "@AssetItemBarCode); SET IDENTITY_INSERT [eaAsset] OFF"

      ' A new connection for each call. The IDENTITY_INSERT setting belongs to this session and
      ' does not reach other connections.
      Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

        ' The connection is opened before the command runs. No follow-up query is needed here
        ' because the key is already known.
        cnn.Open()

        ' The whole three-statement batch goes through this single command object, which keeps the
        ' SET statements and the INSERT together.
        Using cmd As New SqlClient.SqlCommand
          cmd.Connection = cnn
          cmd.CommandType = CommandType.Text
          cmd.CommandText = strSQL

          Dim strParamName As String
          Dim paramDef As SqlClient.SqlParameter

          ' The explicit key is bound first as BigInt. It pairs with the [AssetID] column that
          ' leads the column list, giving 34 columns and 34 values.
          strParamName = "@AssetID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngAssetID

          strParamName = "@LocationID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngLocationID

          strParamName = "@DepartmentID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngDepartmentID

          strParamName = "@AssetSerialNo"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetSerialNo

          strParamName = "@ConditionID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngConditionID

          strParamName = "@AssetAdditionalInfo"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetAdditionalInfo

          ' The NULL mapping from here down is the same as in the Function overload: Nothing
          ' becomes NULL, and anything else is sent as given.
          strParamName = "@MaintenanceID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          If lngMaintenanceID Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = lngMaintenanceID
          End If

          strParamName = "@AssetUserDefined1"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined1 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined1
          End If

          ' UserDefined3 is again bound before UserDefined2, in step with the column and value
          ' lists of this overload.
          strParamName = "@AssetUserDefined3"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined3 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined3
          End If

          strParamName = "@AssetUserDefined2"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined2 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined2
          End If

          strParamName = "@AssetUserDefined4"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined4 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined4
          End If

          strParamName = "@AssetUserDefined5"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined5 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined5
          End If

          strParamName = "@AssetUserDefined6"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetUserDefined6 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetUserDefined6
          End If

          strParamName = "@AssetUserDefined7"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined7 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined7
          End If

          strParamName = "@AssetUserDefined8"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined8 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined8
          End If

          strParamName = "@AssetUserDefined9"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined9 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined9
          End If

          strParamName = "@AssetUserDefined10"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Int)
          If intAssetUserDefined10 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = intAssetUserDefined10
          End If

          strParamName = "@AssetUserDefined11"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined11 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined11
          End If

          strParamName = "@AssetUserDefined12"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined12 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined12
          End If

          strParamName = "@AssetUserDefined13"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined13 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined13
          End If

          strParamName = "@AssetUserDefined14"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined14 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined14
          End If

          strParamName = "@AssetUserDefined15"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          If dtAssetUserDefined15 Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = dtAssetUserDefined15
          End If

          strParamName = "@AssetTypeID"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.BigInt)
          paramDef.Value = lngAssetTypeID

          strParamName = "@AssetNo"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          paramDef.Value = strAssetNo

          strParamName = "@AssetIsDisposed"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsDisposed

          ' The picture follows the same rule as in the Function overload. Nothing stores NULL,
          ' while an empty array stores an empty binary value.
          strParamName = "@AssetPicture"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Image)
          If abytAssetPicture Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = abytAssetPicture
          End If

          strParamName = "@AssetIsMaintained"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsMaintained

          ' The due-back and next-maintenance dates are again non-nullable. They must fall in the
          ' DateTime range or the batch fails.
          strParamName = "@AssetDueBackDate"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          paramDef.Value = dtAssetDueBackDate

          strParamName = "@AssetIsCheckedOut"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          paramDef.Value = blnAssetIsCheckedOut

          strParamName = "@AssetNextMaintenance"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.DateTime)
          paramDef.Value = dtAssetNextMaintenance

          strParamName = "@AssetIsConsumable"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Bit)
          If blnAssetIsConsumable Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = blnAssetIsConsumable
          End If

          strParamName = "@AssetCategoryCode"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetCategoryCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetCategoryCode
          End If

          strParamName = "@AssetItemCode"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.Decimal)
          If decAssetItemCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = decAssetItemCode
          End If

          strParamName = "@AssetItemBarCode"
          paramDef = cmd.Parameters.Add(strParamName, SqlDbType.NVarChar)
          If strAssetItemBarCode Is Nothing = True Then
            paramDef.Value = DBNull.Value
          Else
            paramDef.Value = strAssetItemBarCode
          End If

          ' Runs the SET ON, INSERT and SET OFF statements in order. No key is read back, because
          ' the caller supplied it.
          cmd.ExecuteNonQuery()

        End Using

        ' Closes the connection ahead of disposal. The Using block still closes it if an exception
        ' skips this line.
        cnn.Close()

      End Using

    Catch ex As Threading.ThreadAbortException
      ' Passes ThreadAbortException through without wrapping it, the same as in the Function
      ' overload.
      Throw
    Catch ex As Exception
      ' The error text is the same as in the Function overload. It names the method and table and
      ' keeps the original exception as InnerException.
      Throw New ApplicationException("clseaAsset.Insert: " & _
       "Error inserting record to table ""eaAsset"": " & _
       ex.Message, ex)
    End Try

  End Sub

#End Region

End Class
