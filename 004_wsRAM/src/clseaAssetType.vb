' Stores and edits rows of the eaAssetType table through parameterized SQL. The Insert overloads
' either let the database generate AssetTypeID and read it back with @@Identity on the same
' connection, or write a caller-supplied AssetTypeID. Each form has three connection modes:
' opening its own connection from ApplicationVariables.gConnectionString, using a caller's open
' connection, or using that connection with the caller's transaction. The Update overloads rewrite
' all twelve data columns of the row matched by AssetTypeID, or only the columns named by supplied
' parameters. Failures other than ThreadAbortException come back as an ApplicationException that
' keeps the original as InnerException.
Imports System.Data.SqlClient

#Region "clseaAssetType class"
''' <summary>
''' clseaAssetType
''' </summary>
Partial Friend NotInheritable Class clseaAssetType

#Region "Insert Methods"

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <returns>AssetTypeID (primary key) value of the new record.</returns>
  ''' <remarks>This version opens a new connection.</remarks>
  Friend Overloads Shared Function Insert( _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean) As Long

    ' Opening the connection is inside the Try too, so a bad connection string or an unreachable
    ' server is wrapped the same way as a SQL error.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "INSERT INTO [eaAssetType] " & _
        "([AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], " & _
        "[AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], " & _
        "[AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive]) " & _
        "VALUES (@AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, " & _
        "@AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, " & _
        "@AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive)"

      ' This method owns the connection, and the Using disposes it on every exit, including when
      ' ExecuteNonQuery or ExecuteScalar throws. The identity query must run on this same
      ' connection because @@Identity reports the last identity value generated in this session.
      ' ExecuteScalar returns that value as a numeric object, which CLng converts to Long. If no
      ' identity value exists, it returns DBNull, CLng cannot convert that, and the cast error is
      ' wrapped by the handler below.
      Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        ' Open the connection.
        scConnection.Open()

        ' Create a command object.
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

          ' Provide the field values to be inserted.
          scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
          ' The NVarChar parameters have no explicit size, so the provider sizes each one from the
          ' string passed in. A Nothing string leaves its parameter without a value, and the
          ' command then fails with a missing-parameter error instead of storing NULL.
          scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
          scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
          ' The length, width, height, weight and checkout length are sent as 32-bit Int to match
          ' their Integer arguments. No range check is made here, so zero or negative values reach
          ' the table unchanged.
          scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
          scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
          scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
          scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
          scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
          ' Category and company IDs are Long and go out as BigInt, while the manufacturer ID is
          ' an Integer sent as Int. Keep each SqlDbType in step with its argument type when a
          ' signature changes.
          scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
          scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
          scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
          ' Bit sends True as 1 and False as 0.
          scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

          ' Insert the record.
          scCommand.ExecuteNonQuery()

        End Using

        ' Obtain the primary key value of the inserted record.
        Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

          ' Return the primary key value.
          Insert = CLng(scCommand.ExecuteScalar)

        End Using

        ' Close runs only on the success path; when an exception is thrown, the enclosing Using
        ' still disposes the connection, which closes it.
        scConnection.Close()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' ThreadAbortException derives from Exception, so without this rethrow the general handler
      ' below would wrap a thread abort in an ApplicationException.
      Throw

    Catch Ex As Exception
      ' Any other failure, from opening the connection to reading the identity, becomes an
      ' ApplicationException whose text is the method and table prefix followed by the original
      ' message. The original exception is kept as InnerException, so a caller that needs the
      ' SqlException must look there.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <remarks>This version opens a new connection.</remarks>
  Friend Overloads Shared Sub Insert( _
    ByVal lngAssetTypeID As Long, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean)

    ' This overload stores a caller-chosen AssetTypeID instead of letting the database generate
    ' one, so nothing is read back and the method is a Sub.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "SET IDENTITY_INSERT [eaAssetType] ON; INSERT INTO [eaAssetType] " & _
        "([AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], " & _
        "[AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], " & _
        "[AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], " & _
        "[AssetTypeIsActive]) VALUES " & _
        "(@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, " & _
        "@AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, " & _
        "@AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, " & _
        "@AssetTypeIsActive); SET IDENTITY_INSERT [eaAssetType] OFF"

      ' IDENTITY_INSERT is a per-session setting, so switching it on, inserting and switching it
      ' off are sent as one batch on this freshly opened connection. SQL Server allows the setting
      ' to be on for only one table per session at a time.
      Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        ' Open the connection.
        scConnection.Open()

        ' Create a command object.
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

          ' Provide the field values to be inserted.
          scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
          ' The order of the Parameters.Add calls does not matter, here or in the other overloads,
          ' because values are matched to the placeholders in the SQL text by name.
          scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
          scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
          scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
          scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
          scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
          scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
          scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
          ' The ID and all twelve data values are bound with the same types as in the
          ' identity-generating overload; only the explicit @AssetTypeID is added.
          scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
          scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
          scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
          scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
          scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

          ' Insert the record.
          scCommand.ExecuteNonQuery()

        End Using

        ' As in the first overload, this Close is skipped on error, and the Using disposal closes
        ' the connection instead.
        scConnection.Close()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' A thread abort passes through unwrapped, as in every method here.
      Throw

    Catch Ex As Exception
      ' The message prefix is the same for every Insert overload, so the text alone does not tell
      ' which overload failed.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <returns>AssetTypeID (primary key) value of the new record.</returns>
  ''' <remarks>This version does NOT call an overloaded version.</remarks>
  Friend Overloads Shared Function Insert( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean) As Long

    ' The caller owns scConnection. It must already be open, because this method neither opens nor
    ' closes it. If a local transaction is pending on it, these commands fail because they carry
    ' no transaction; use the transaction overload in that case.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "INSERT INTO [eaAssetType] " & _
        "([AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], " & _
        "[AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], " & _
        "[AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive]) " & _
        "VALUES (@AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, " & _
        "@AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, " & _
        "@AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive)"

      ' Create a command object.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

        'Provide the field values to be inserted.
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        ' Both commands run on the caller's connection, which is what lets @@Identity see the row
        ' just inserted. When the method returns, the connection is still open for the caller.
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        ' CheckoutLength travels as Int like the dimensions, so any Integer the caller passes is
        ' accepted here as is.
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        ' Nothing here checks that CompanyID, AssetCategoryID or AssetManufacturerID refer to
        ' existing rows. Any rejection comes from the database and surfaces as the wrapped
        ' ApplicationException.
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

        ' Insert the record.
        scCommand.ExecuteNonQuery()

      End Using

      ' Obtain the primary key value of the inserted record.
      Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

        ' Return the primary key value.
        Insert = CLng(scCommand.ExecuteScalar)

      End Using

    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged rather than wrapped.
      Throw

    Catch Ex As Exception
      ' The wrapping happens here, so callers that branch on a SqlException number must inspect
      ' InnerException.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <remarks>This version does NOT call an overloaded version.</remarks>
  Friend Overloads Shared Sub Insert( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal lngAssetTypeID As Long, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean)

    ' No SET IDENTITY_INSERT is sent here, unlike the self-connecting explicit-ID overload.
    ' Writing AssetTypeID therefore depends on the caller's session already having IDENTITY_INSERT
    ' on for eaAssetType.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "INSERT INTO [eaAssetType] " & _
        "([AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], " & _
        "[AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], " & _
        "[AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], " & _
        "[AssetTypeIsActive]) VALUES " & _
        "(@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, " & _
        "@AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, " & _
        "@AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, " & _
        "@AssetTypeIsActive)"

      ' Create a command object.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

        'Provide the field values to be inserted.
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        ' The values are bound with the same names and types as in the other explicit-ID
        ' overloads; only the connection handling differs.
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        ' The manufacturer ID stays Int while the other two foreign IDs are BigInt, matching the
        ' declared argument types.
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

        ' Insert the record.
        scCommand.ExecuteNonQuery()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' The caller's connection stays open after this exception; cleaning up is the caller's job.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <returns>AssetTypeID (primary key) value of the new record.</returns>
  ''' <remarks>This version does NOT call an overloaded version.</remarks>
  Friend Overloads Shared Function Insert( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal stTransaction As SqlClient.SqlTransaction, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean) As Long

    ' This is the same insert as the caller-connection overload, but both commands are created
    ' with stTransaction so they run inside the caller's transaction. The inserted row and the
    ' identity read commit or roll back together under the caller's control, and this method never
    ' commits.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "INSERT INTO [eaAssetType] " & _
        "([AssetTypeName], [AssetTypeDescription], [AssetTypeModel], [AssetTypeLength], " & _
        "[AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], [AssetTypeCheckoutLength], " & _
        "[AssetCategoryID], [AssetManufacturerID], [CompanyID], [AssetTypeIsActive]) " & _
        "VALUES (@AssetTypeName, @AssetTypeDescription, @AssetTypeModel, @AssetTypeLength, " & _
        "@AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, @AssetTypeCheckoutLength, " & _
        "@AssetCategoryID, @AssetManufacturerID, @CompanyID, @AssetTypeIsActive)"

      ' Create a command object.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

        'Provide the field values to be inserted.
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        ' ADO.NET requires a command on a connection with a pending local transaction to carry
        ' that transaction, which is why the constructor above receives stTransaction. The
        ' transaction must belong to scConnection, or executing the command throws.
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        ' The values are bound exactly as in the non-transactional overloads; only the command's
        ' transaction differs.
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

        ' Insert the record.
        scCommand.ExecuteNonQuery()

      End Using

      ' Obtain the primary key value of the inserted record.
      Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

        ' Return the primary key value.
        Insert = CLng(scCommand.ExecuteScalar)

      End Using

    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' After this exception the caller's transaction is still open, and rolling back or
      ' committing is left to the caller.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Function

  ''' <summary>
  ''' Inserts a record into the eaAssetType table.
  ''' </summary>
  ''' <remarks>This version does NOT call an overloaded version.</remarks>
  Friend Overloads Shared Sub Insert( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal stTransaction As SqlClient.SqlTransaction, _
    ByVal lngAssetTypeID As Long, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean)

    ' This explicit-ID insert runs inside the caller's transaction. As in the other
    ' caller-connection form, it sends no IDENTITY_INSERT, so the caller's session must already
    ' have it on for eaAssetType.
    Try

      ' Define the SQL INSERT statement.
      Dim strSQL As String = _
        "INSERT INTO [eaAssetType] " & _
        "([AssetTypeID], [AssetTypeName], [AssetTypeDescription], [AssetTypeModel], " & _
        "[AssetTypeLength], [AssetTypeWidth], [AssetTypeHeight], [AssetTypeWeight], " & _
        "[AssetTypeCheckoutLength], [AssetCategoryID], [AssetManufacturerID], [CompanyID], " & _
        "[AssetTypeIsActive]) VALUES " & _
        "(@AssetTypeID, @AssetTypeName, @AssetTypeDescription, @AssetTypeModel, " & _
        "@AssetTypeLength, @AssetTypeWidth, @AssetTypeHeight, @AssetTypeWeight, " & _
        "@AssetTypeCheckoutLength, @AssetCategoryID, @AssetManufacturerID, @CompanyID, " & _
        "@AssetTypeIsActive)"

      ' Create a command object.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

        'Provide the field values to be inserted.
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        ' The explicit @AssetTypeID is bound as BigInt above; the data values follow with the same
        ' types used throughout.
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        ' IsActive is sent as Bit, as in every other overload.
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

        ' Insert the record.
        scCommand.ExecuteNonQuery()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' The same Insert prefix applies, and the original error is kept as InnerException.
      Throw New System.ApplicationException("clseaAssetType.Insert: Error inserting record to table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

#End Region

#Region "Update Methods"

  ''' <summary>
  ''' Updates a record in the eaAssetType table in the database.
  ''' </summary>
  ''' <remarks>This version opens a new connection.</remarks>
  Friend Overloads Shared Sub Update( _
    ByVal lngAssetTypeID As Long, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean)

    ' This overwrites all twelve data columns of the row matched by AssetTypeID, so every argument
    ' must carry the full intended value, not just the changed ones. The ParamArray overload below
    ' is for partial updates.
    Try

      ' Define the SQL UPDATE statement.
      Dim strSQL As String = _
        "UPDATE [eaAssetType] " & _
        "SET [AssetTypeName] = @AssetTypeName, [AssetTypeDescription] = @AssetTypeDescription, [AssetTypeModel] = @AssetTypeModel, [AssetTypeLength] = @AssetTypeLength, [AssetTypeWidth] = @AssetTypeWidth, [AssetTypeHeight] = @AssetTypeHeight, [AssetTypeWeight] = @AssetTypeWeight, [AssetTypeCheckoutLength] = @AssetTypeCheckoutLength, [AssetCategoryID] = @AssetCategoryID, [AssetManufacturerID] = @AssetManufacturerID, [CompanyID] = @CompanyID, [AssetTypeIsActive] = @AssetTypeIsActive " & _
        "WHERE [AssetTypeID] = @AssetTypeID"

      ' This method owns the connection: it opens it here, and the Using disposes it on every
      ' exit.
      Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        ' Open the connection.
        scConnection.Open()

        ' @AssetTypeID appears only in the WHERE clause and is never assigned, so the key cannot
        ' be changed through this method.
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

          ' Provide the field values to be updated.
          scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
          ' The text values follow the same rule as in Insert: a Nothing string makes the command
          ' fail rather than writing NULL.
          scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
          scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
          scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
          scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
          scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
          scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
          scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
          scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
          scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
          scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
          scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
          ' Bit sends True as 1 and False as 0.
          scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

          ' Update the record.
          scCommand.ExecuteNonQuery()

        End Using

        ' The row count from ExecuteNonQuery is discarded, so an AssetTypeID with no matching row
        ' updates nothing and raises no error.
        scConnection.Close()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' Update failures get their own prefix, so they can be told apart from Insert failures by
      ' message.
      Throw New System.ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

  ''' <summary>
  ''' Updates a record in the eaAssetType table.
  ''' </summary>
  ''' <param name="lngAssetTypeID">The unique identifier of the record to update.</param>
  ''' <param name="aspParams">Params containing the new data. Must be at least one SqlParameter.</param>
  ''' <remarks>Opens a new connection.</remarks>
  Friend Overloads Shared Sub Update(ByVal lngAssetTypeID As Long, _
                                     ByVal ParamArray aspParams As System.Data.SqlClient.SqlParameter())

    ' The SQL text is assembled at run time from the parameter names rather than written as fixed
    ' text.
    Dim strSQL As String
    ' This list holds one "[Column] = @Column" fragment for each supplied parameter, in the order
    ' given.
    Dim listUpdate As New List(Of String)

    ' lngAssetTypeID is bound separately from aspParams. A parameter named @AssetTypeID in
    ' aspParams would also land in the SET list and duplicate that name in the command, which
    ' fails.
    Try
      ' An empty aspParams leaves listUpdate empty and produces "SET  WHERE", which the server
      ' rejects as a syntax error, so at least one parameter is required.
      For Each param In aspParams

        ' The leading '@' is required because the same name serves both as the placeholder in the
        ' SQL and, once stripped, as the column name.
        If Not param.ParameterName.StartsWith("@") Then
          ' This exception is caught by the general handler of the same Try and wrapped again, so
          ' callers see the Update prefix followed by this text.
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
        End If

        ' TrimStart removes every leading '@'. For example, a parameter named "@AssetTypeWeight"
        ' yields "[AssetTypeWeight] = @AssetTypeWeight". Each name must match a column of
        ' eaAssetType, or the server reports an invalid column name.
        listUpdate.Add("[" & param.ParameterName.TrimStart("@"c) & "] = " & param.ParameterName)
      Next

      ' Define the SQL UPDATE statement.
      strSQL = _
        "UPDATE [eaAssetType] " & _
        "SET " & String.Join(", ", listUpdate.ToArray()) & " " & _
        "WHERE [AssetTypeID] = @AssetTypeID"

      ' The SQL is complete before any connection is opened, so a name-validation failure never
      ' touches the database.
      Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
        ' Open the connection.
        scConnection.Open()

        ' The command is created only after strSQL is complete, and its placeholders must match
        ' the names attached below.
        Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

          ' Provide the field values to be updated.
          scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
          ' The caller's SqlParameter objects are attached as they are, with their own SqlDbType
          ' and Value. A parameter that already belongs to another command's collection is
          ' rejected here with an ArgumentException, so callers should pass fresh parameter
          ' objects.
          scCommand.Parameters.AddRange(aspParams)

          ' Update the record.
          scCommand.ExecuteNonQuery()

        End Using

        ' As in the other self-connecting methods, Close runs only on success, and the Using
        ' handles the error path.
        scConnection.Close()

      End Using

    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' A name-validation error arrives here already wrapped once, so its original text sits
      ' inside this message.
      Throw New System.ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

  ''' <summary>
  ''' Updates a record in the eaAssetType table.
  ''' </summary>
  ''' <remarks>This version does NOT call an overloaded version.</remarks>
  Public Overloads Shared Sub Update( _
    ByVal scConnection As SqlClient.SqlConnection, _
    ByVal lngAssetTypeID As Long, _
    ByVal strAssetTypeName As String, _
    ByVal strAssetTypeDescription As String, _
    ByVal strAssetTypeModel As String, _
    ByVal intAssetTypeLength As Integer, _
    ByVal intAssetTypeWidth As Integer, _
    ByVal intAssetTypeHeight As Integer, _
    ByVal intAssetTypeWeight As Integer, _
    ByVal intAssetTypeCheckoutLength As Integer, _
    ByVal lngAssetCategoryID As Long, _
    ByVal intAssetManufacturerID As Integer, _
    ByVal lngCompanyID As Long, _
    ByVal blnAssetTypeIsActive As Boolean)

    ' This method is Public, but the class is Friend, so it is reachable only within the same
    ' assembly. It runs the same full-row update as the self-connecting overload on the caller's
    ' open connection with no transaction. It therefore cannot be used while that connection has a
    ' pending local transaction, and there is no transaction form of Update.
    Try

      ' Define the SQL UPDATE statement.
      Dim strSQL As String = _
        "UPDATE [eaAssetType] " & _
        "SET [AssetTypeName] = @AssetTypeName, [AssetTypeDescription] = @AssetTypeDescription, [AssetTypeModel] = @AssetTypeModel, [AssetTypeLength] = @AssetTypeLength, [AssetTypeWidth] = @AssetTypeWidth, [AssetTypeHeight] = @AssetTypeHeight, [AssetTypeWeight] = @AssetTypeWeight, [AssetTypeCheckoutLength] = @AssetTypeCheckoutLength, [AssetCategoryID] = @AssetCategoryID, [AssetManufacturerID] = @AssetManufacturerID, [CompanyID] = @CompanyID, [AssetTypeIsActive] = @AssetTypeIsActive " & _
        "WHERE [AssetTypeID] = @AssetTypeID"

      ' The command is bound to the caller's connection, which is neither opened nor closed here.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

        ' Provide the field values to be updated.
        scCommand.Parameters.Add("@AssetTypeID", SqlDbType.BigInt).Value = lngAssetTypeID
        scCommand.Parameters.Add("@AssetTypeName", SqlDbType.NVarChar).Value = strAssetTypeName
        scCommand.Parameters.Add("@AssetTypeDescription", SqlDbType.NVarChar).Value = strAssetTypeDescription
        scCommand.Parameters.Add("@AssetTypeModel", SqlDbType.NVarChar).Value = strAssetTypeModel
        scCommand.Parameters.Add("@AssetTypeLength", SqlDbType.Int).Value = intAssetTypeLength
        scCommand.Parameters.Add("@AssetTypeWidth", SqlDbType.Int).Value = intAssetTypeWidth
        scCommand.Parameters.Add("@AssetTypeHeight", SqlDbType.Int).Value = intAssetTypeHeight
        scCommand.Parameters.Add("@AssetTypeWeight", SqlDbType.Int).Value = intAssetTypeWeight
        ' CheckoutLength is bound as Int without a range check, as in the Insert overloads.
        scCommand.Parameters.Add("@AssetTypeCheckoutLength", SqlDbType.Int).Value = intAssetTypeCheckoutLength
        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
        scCommand.Parameters.Add("@AssetManufacturerID", SqlDbType.Int).Value = intAssetManufacturerID
        scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
        ' The row count is ignored here too, so a missing AssetTypeID passes silently.
        scCommand.Parameters.Add("@AssetTypeIsActive", SqlDbType.Bit).Value = blnAssetTypeIsActive

        ' Update the record.
        scCommand.ExecuteNonQuery()

      End Using


    Catch Ex As Threading.ThreadAbortException

      ' A thread abort is rethrown unchanged.
      Throw

    Catch Ex As Exception
      ' The caller's connection remains open after this exception, and the original error is kept
      ' as InnerException.
      Throw New System.ApplicationException("clseaAssetType.Update: Error updating record in table ""eaAssetType"": " & Ex.Message, Ex)
    End Try

  End Sub

#End Region


End Class

#End Region
