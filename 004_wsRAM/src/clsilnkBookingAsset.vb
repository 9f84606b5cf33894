' Writes rows to the ilnkBookingAsset table through parameterised SQL, with six Insert overloads
' and one Update. The Insert overloads come in three pairs that differ in who owns the connection:
' a new one opened from gConnectionString, the caller's open connection, or the caller's
' connection plus a transaction. Within each pair, one lets the database generate the key and
' returns it by reading @@Identity on the same connection, while the other writes a
' caller-supplied lnkBookingAssetID and returns nothing. Update rewrites every column of the row
' matching a given lnkBookingAssetID on its own connection. All seven methods bind the same twelve
' data columns the same way and send NULL for the two nullable IDs when they have no value. They
' let ThreadAbortException pass unchanged and wrap any other failure in an ApplicationException
' naming the method and table.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsilnkBookingAsset

#Region "Table Insert Methods"

    ''' <summary>
    ''' Inserts one row on a connection opened only for this call and returns the identity value the
    ''' database assigned to it. No transaction is involved, so the row stands on its own as soon as
    ''' the statement succeeds and cannot be rolled back together with other work; the overload
    ''' taking stTransaction exists for that case.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal)) As Decimal

        ' Declared outside the Try so that the Return after End Try can read it. That Return is
        ' reached only when the identity query succeeded, because every failure leaves the method
        ' through a Throw.
        Dim decReturnValue As Decimal
        Try

            ' lnkBookingAssetID is left out of the column list so the database supplies it. Every
            ' value travels as a named parameter, so the statement text is the same for every call
            ' whatever the data holds.
            Dim strSQLStatement As String = "INSERT INTO [ilnkBookingAsset] ([AssetInventoryID], [LocationID], " & _
        "[BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@AssetInventoryID, @LocationID, @BookingID, @lnkBookingAssetIsActive, " & _
        "@lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, @lnkBookingReturnQty, " & _
        "@lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID)"

            ' The Using disposes the connection even when a command throws, so the error path does
            ' not leave a connection open.
            Using sqlConnection As New SqlClient.SqlConnection(gConnectionString)

                sqlConnection.Open()

                'Insert the row
                Using sqlCommand As New SqlCommand(strSQLStatement, sqlConnection)

                    'Parameter: AssetInventoryID 
                    sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                    'Parameter: LocationID 
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    'Parameter: BookingID 
                    sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    'Parameter: lnkBookingAssetIsActive 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                    'Parameter: lnkBookingAssetQty 
                    sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                    'Parameter: lnkBookingAssetEnteredBy 
                    sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                    'Parameter: lnkBookingAssetIsConsumable 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                    'Parameter: lnkBookingReturnQty 
                    sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                    'Parameter: lnkBookingIsCheckedOut 
                    sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                    'Parameter: lnkBookingCheckedOutQty 
                    sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                    'Parameter: InventoryID 
                    If Not decInventoryID.HasValue Then
                        ' A Nullable without a value becomes DBNull.Value so the column is stored
                        ' as SQL NULL. For example, decInventoryID = Nothing with decAssetID = 42
                        ' stores NULL in InventoryID and 42 in AssetID.
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                    End If
                    'Parameter: AssetID 
                    If Not decAssetID.HasValue Then
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                    End If

                    ' Runs the INSERT. A constraint or conversion error raised by the server
                    ' surfaces here as a SqlException and is wrapped by the catch below.
                    sqlCommand.ExecuteNonQuery()

                End Using

                'Get the current ID for the insert
                Using sqlCMD_GetIdentity As New SqlCommand("SELECT @@Identity", sqlConnection)
                    ' @@Identity is read on the same open connection right after the insert,
                    ' because it reports the last identity value generated in this session, in any
                    ' scope; read on another connection, it would not refer to this row.
                    ' ExecuteScalar returns it as a SQL numeric, so if the new row got identity
                    ' 1008, CType yields 1008D. A NULL result would make CType throw, and the
                    ' catch turns that into an ApplicationException.
                    decReturnValue = CType(sqlCMD_GetIdentity.ExecuteScalar, Decimal)
                End Using

                ' Comes after the identity query on purpose. Closing earlier would end the session
                ' whose @@Identity identifies the new row.
                sqlConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown with its own type instead of being folded into the
            ' generic ApplicationException below.
            Throw
        Catch ex As Exception
            ' Any other failure, whether opening the connection, running the insert or casting the
            ' identity, is rethrown with the method and table name before the original message.
            ' The original exception is kept as InnerException so callers can still reach the
            ' SqlException details.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


        Return decReturnValue

    End Function

    ''' <summary>
    ''' Inserts one row whose lnkBookingAssetID is supplied by the caller, on a connection opened
    ''' for this call. Nothing is returned because the key is the argument itself.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal declnkBookingAssetID As Decimal, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal))

        Try

            ' Three statements run as one batch in one session. IDENTITY_INSERT is switched on so
            ' the explicit key can be written into the table's identity column, the row is
            ' inserted, and then the setting is switched off again. The OFF step matters because
            ' SQL Server allows the setting to be on for only one table per session at a time.
            Dim strSQLStatement As String = "SET IDENTITY_INSERT [ilnkBookingAsset] ON; INSERT INTO [ilnkBookingAsset] ([lnkBookingAssetID], [AssetInventoryID], " & _
        "[LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@lnkBookingAssetID, @AssetInventoryID, @LocationID, @BookingID, " & _
        "@lnkBookingAssetIsActive, @lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, " & _
        "@lnkBookingReturnQty, @lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID); SET IDENTITY_INSERT [ilnkBookingAsset] OFF"

            Using sqlConnection As New SqlClient.SqlConnection(gConnectionString)

                sqlConnection.Open()

                'Insert the row
                Using sqlCommand As New SqlCommand(strSQLStatement, sqlConnection)

                    'Parameter: lnkBookingAssetID 
                    sqlCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
                    'Parameter: AssetInventoryID 
                    sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                    'Parameter: LocationID 
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    'Parameter: BookingID 
                    sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    'Parameter: lnkBookingAssetIsActive 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                    'Parameter: lnkBookingAssetQty 
                    sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                    'Parameter: lnkBookingAssetEnteredBy 
                    sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                    'Parameter: lnkBookingAssetIsConsumable 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                    'Parameter: lnkBookingReturnQty 
                    sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                    'Parameter: lnkBookingIsCheckedOut 
                    sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                    'Parameter: lnkBookingCheckedOutQty 
                    sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                    'Parameter: InventoryID 
                    If Not decInventoryID.HasValue Then
                        ' Same NULL mapping as the generated-key overload: a missing value is sent
                        ' as DBNull.Value.
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                    End If
                    'Parameter: AssetID 
                    If Not decAssetID.HasValue Then
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                    End If

                    ' One call sends the whole batch. No identity query follows, since the key was
                    ' supplied.
                    sqlCommand.ExecuteNonQuery()

                End Using

                ' The session that had IDENTITY_INSERT switched on ends here, after the batch has
                ' switched it off.
                sqlConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapping as the generated-key overload; the message does not say which Insert
            ' overload failed, only the method name and table.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Inserts a generated-key row on a connection the caller supplies and returns the new key. The
    ''' connection must already be open, since this overload neither opens nor closes it, and it
    ''' stays usable afterwards for further commands in the same session. If that connection has a
    ''' pending local transaction, SqlClient refuses commands that do not carry it, so the overload
    ''' taking stTransaction has to be used instead.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal)) As Decimal

        Dim decReturnValue As Decimal
        Try

            ' Same generated-key statement as the standalone overload; only where the connection
            ' comes from differs.
            Dim strSQLStatement As String = "INSERT INTO [ilnkBookingAsset] ([AssetInventoryID], [LocationID], " & _
        "[BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@AssetInventoryID, @LocationID, @BookingID, @lnkBookingAssetIsActive, " & _
        "@lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, @lnkBookingReturnQty, " & _
        "@lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID)"

            'Insert the row
            Using sqlCommand As New SqlCommand(strSQLStatement, scConnection)

                'Parameter: AssetInventoryID 
                sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                'Parameter: LocationID 
                sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                'Parameter: BookingID 
                sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                'Parameter: lnkBookingAssetIsActive 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                'Parameter: lnkBookingAssetQty 
                sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                'Parameter: lnkBookingAssetEnteredBy 
                sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                'Parameter: lnkBookingAssetIsConsumable 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                'Parameter: lnkBookingReturnQty 
                sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                'Parameter: lnkBookingIsCheckedOut 
                sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                'Parameter: lnkBookingCheckedOutQty 
                sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                'Parameter: InventoryID 
                If Not decInventoryID.HasValue Then
                    ' No value gives SQL NULL, exactly as in the other overloads.
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                End If
                'Parameter: AssetID 
                If Not decAssetID.HasValue Then
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                End If

                ' If scConnection is not open, SqlClient throws InvalidOperationException here,
                ' and the catch below wraps it.
                sqlCommand.ExecuteNonQuery()

            End Using

            'Get the current ID for the insert
            Using sqlCMD_GetIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                ' Taken on scConnection directly after the insert, since @@Identity reports the
                ' last identity produced in that session across all scopes, including inserts done
                ' by triggers that this insert sets off. Any other command the caller runs on the
                ' session between these two statements would change what is read.
                decReturnValue = CType(sqlCMD_GetIdentity.ExecuteScalar, Decimal)
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wraps the error the same way as the standalone overloads; the caller's connection is
            ' not closed on failure.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


        ' Unlike the standalone overload, the connection is left open, and closing it remains the
        ' caller's job.
        Return decReturnValue

    End Function

    ''' <summary>
    ''' Writes a row with a caller-supplied lnkBookingAssetID on the caller's open connection.
    ''' Unlike the standalone explicit-key overload, its statement does not switch IDENTITY_INSERT
    ''' on. If lnkBookingAssetID is the table's identity column, as the standalone version's
    ''' handling indicates, the server accepts the value only when the caller's session already has
    ''' IDENTITY_INSERT enabled for ilnkBookingAsset.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal declnkBookingAssetID As Decimal, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal))

        Try

            ' Names lnkBookingAssetID in the column list but contains the INSERT alone, with no
            ' SET statements around it.
            Dim strSQLStatement As String = "INSERT INTO [ilnkBookingAsset] ([lnkBookingAssetID], [AssetInventoryID], " & _
        "[LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@lnkBookingAssetID, @AssetInventoryID, @LocationID, @BookingID, " & _
        "@lnkBookingAssetIsActive, @lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, " & _
        "@lnkBookingReturnQty, @lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID)"

            'Insert the row
            Using sqlCommand As New SqlCommand(strSQLStatement, scConnection)

                'Parameter: lnkBookingAssetID 
                sqlCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
                'Parameter: AssetInventoryID 
                sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                'Parameter: LocationID 
                sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                'Parameter: BookingID 
                sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                'Parameter: lnkBookingAssetIsActive 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                'Parameter: lnkBookingAssetQty 
                sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                'Parameter: lnkBookingAssetEnteredBy 
                sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                'Parameter: lnkBookingAssetIsConsumable 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                'Parameter: lnkBookingReturnQty 
                sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                'Parameter: lnkBookingIsCheckedOut 
                sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                'Parameter: lnkBookingCheckedOutQty 
                sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                'Parameter: InventoryID 
                If Not decInventoryID.HasValue Then
                    ' A missing InventoryID is sent as NULL; the AssetID branch below follows the
                    ' same rule.
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                End If
                'Parameter: AssetID 
                If Not decAssetID.HasValue Then
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                End If

                ' Nothing is read back; returning normally means the server accepted the row.
                sqlCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped with the same Insert prefix as every other overload, so the message alone
            ' cannot tell them apart.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


    End Sub

    ''' <summary>
    ''' Transactional form of the generated-key insert. Both the INSERT and the identity query are
    ''' enlisted in stTransaction on scConnection, so the row becomes permanent only when the caller
    ''' commits. stTransaction must belong to scConnection, since SqlClient rejects a command whose
    ''' transaction was started on another connection. If the caller rolls back, the returned key
    ''' names a row that no longer exists, and SQL Server does not hand that identity value out
    ''' again.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal stTransaction As SqlClient.SqlTransaction, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal)) As Decimal

        Dim decReturnValue As Decimal
        Try

            ' Identical statement to the other generated-key overloads; the transaction is
            ' attached to the command, not written into the SQL.
            Dim strSQLStatement As String = "INSERT INTO [ilnkBookingAsset] ([AssetInventoryID], [LocationID], " & _
        "[BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@AssetInventoryID, @LocationID, @BookingID, @lnkBookingAssetIsActive, " & _
        "@lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, @lnkBookingReturnQty, " & _
        "@lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID)"

            'Insert the row
            Using sqlCommand As New SqlCommand(strSQLStatement, scConnection, stTransaction)

                'Parameter: AssetInventoryID 
                sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                'Parameter: LocationID 
                sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                'Parameter: BookingID 
                sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                'Parameter: lnkBookingAssetIsActive 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                'Parameter: lnkBookingAssetQty 
                sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                'Parameter: lnkBookingAssetEnteredBy 
                sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                'Parameter: lnkBookingAssetIsConsumable 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                'Parameter: lnkBookingReturnQty 
                sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                'Parameter: lnkBookingIsCheckedOut 
                sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                'Parameter: lnkBookingCheckedOutQty 
                sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                'Parameter: InventoryID 
                If Not decInventoryID.HasValue Then
                    ' A missing value becomes DBNull.Value, as in every overload.
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                End If
                'Parameter: AssetID 
                If Not decAssetID.HasValue Then
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                End If

                ' This method neither commits nor rolls back stTransaction, even when the insert
                ' fails. That decision stays with the caller that catches the wrapped exception.
                sqlCommand.ExecuteNonQuery()

            End Using

            'Get the current ID for the insert
            Using sqlCMD_GetIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The identity query is given stTransaction as well, because SqlClient refuses any
                ' command on a connection with a pending transaction unless the command carries
                ' that transaction. The value is read inside the transaction, before any commit.
                decReturnValue = CType(sqlCMD_GetIdentity.ExecuteScalar, Decimal)
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The transaction stays open after this Throw; only the exception is rewrapped.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


        ' The key is returned while stTransaction is still uncommitted.
        Return decReturnValue

    End Function

    ''' <summary>
    ''' Transactional insert with a caller-supplied key. As in the plain caller-connection version,
    ''' no IDENTITY_INSERT statement is issued, so any such setting must already be active in the
    ''' session. The row is kept only if the caller commits stTransaction.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, _
ByVal stTransaction As SqlClient.SqlTransaction, _
ByVal declnkBookingAssetID As Decimal, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal))

        Try

            ' Explicit-key statement without SET statements; both the connection and the
            ' transaction come from the caller.
            Dim strSQLStatement As String = "INSERT INTO [ilnkBookingAsset] ([lnkBookingAssetID], [AssetInventoryID], " & _
        "[LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], " & _
        "[lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], " & _
        "[InventoryID], [AssetID]) VALUES (@lnkBookingAssetID, @AssetInventoryID, @LocationID, @BookingID, " & _
        "@lnkBookingAssetIsActive, @lnkBookingAssetQty, @lnkBookingAssetEnteredBy, @lnkBookingAssetIsConsumable, " & _
        "@lnkBookingReturnQty, @lnkBookingIsCheckedOut, @lnkBookingCheckedOutQty, @InventoryID, @AssetID)"

            'Insert the row
            Using sqlCommand As New SqlCommand(strSQLStatement, scConnection, stTransaction)

                'Parameter: lnkBookingAssetID 
                sqlCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
                'Parameter: AssetInventoryID 
                sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                'Parameter: LocationID 
                sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                'Parameter: BookingID 
                sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                'Parameter: lnkBookingAssetIsActive 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                'Parameter: lnkBookingAssetQty 
                sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                'Parameter: lnkBookingAssetEnteredBy 
                sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                'Parameter: lnkBookingAssetIsConsumable 
                sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                'Parameter: lnkBookingReturnQty 
                sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                'Parameter: lnkBookingIsCheckedOut 
                sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                'Parameter: lnkBookingCheckedOutQty 
                sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                'Parameter: InventoryID 
                If Not decInventoryID.HasValue Then
                    ' A value-less Nullable is written as NULL.
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                End If
                'Parameter: AssetID 
                If Not decAssetID.HasValue Then
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                End If

                ' Executes within stTransaction; nothing is committed here.
                sqlCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wraps the error as the other overloads do; rolling back stTransaction after a
            ' failure is left to the caller.
            Throw New ApplicationException("clsilnkBookingAsset.Insert: Error inserting record to table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


    End Sub

#End Region

#Region "Table Update Method"

    ''' <summary>
    ''' Overwrites every data column of the row whose lnkBookingAssetID matches, on a connection
    ''' opened for this call. All twelve columns are always written, so a caller changing one field
    ''' must pass the current values of the others. Passing Nothing for decInventoryID or decAssetID
    ''' clears that column to NULL instead of leaving it unchanged.
    ''' </summary>
    Friend Overloads Shared Sub Update(ByVal declnkBookingAssetID As Decimal, _
ByVal decAssetInventoryID As Decimal, _
ByVal decLocationID As Decimal, _
ByVal decBookingID As Decimal, _
ByVal blnlnkBookingAssetIsActive As Boolean, _
ByVal declnkBookingAssetQty As Decimal, _
ByVal declnkBookingAssetEnteredBy As Decimal, _
ByVal blnlnkBookingAssetIsConsumable As Boolean, _
ByVal declnkBookingReturnQty As Decimal, _
ByVal blnlnkBookingIsCheckedOut As Boolean, _
ByVal declnkBookingCheckedOutQty As Decimal, _
ByVal decInventoryID As System.Nullable(Of Decimal), _
ByVal decAssetID As System.Nullable(Of Decimal))

        Try

            ' create the sql statement
            Dim strSQLStatement As String = "UPDATE [ilnkBookingAsset] SET [AssetInventoryID] = @AssetInventoryID, [LocationID] = @LocationID, " & _
        "[BookingID] = @BookingID, [lnkBookingAssetIsActive] = @lnkBookingAssetIsActive, [lnkBookingAssetQty] = @lnkBookingAssetQty, " & _
        "[lnkBookingAssetEnteredBy] = @lnkBookingAssetEnteredBy, [lnkBookingAssetIsConsumable] = @lnkBookingAssetIsConsumable, " & _
        "[lnkBookingReturnQty] = @lnkBookingReturnQty, [lnkBookingIsCheckedOut] = @lnkBookingIsCheckedOut, " & _
        "[lnkBookingCheckedOutQty] = @lnkBookingCheckedOutQty, [InventoryID] = @InventoryID, [AssetID] = @AssetID " & _
        "WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

            ' No transaction is used; the single UPDATE statement is applied by the server on its
            ' own.
            Using sqlConnection As New SqlClient.SqlConnection(gConnectionString)

                sqlConnection.Open()

                ' The key parameter is bound first, but order has no effect, because SqlClient
                ' matches parameters to the statement by name.
                Using sqlCommand As New SqlCommand(strSQLStatement, sqlConnection)
                    'Parameter: lnkBookingAssetID 
                    sqlCommand.Parameters.Add("@lnkBookingAssetID", SqlDbType.Decimal).Value = declnkBookingAssetID
                    'Parameter: AssetInventoryID 
                    sqlCommand.Parameters.Add("@AssetInventoryID", SqlDbType.Decimal).Value = decAssetInventoryID
                    'Parameter: LocationID 
                    sqlCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    'Parameter: BookingID 
                    sqlCommand.Parameters.Add("@BookingID", SqlDbType.Decimal).Value = decBookingID
                    'Parameter: lnkBookingAssetIsActive 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsActive", SqlDbType.Bit).Value = blnlnkBookingAssetIsActive
                    'Parameter: lnkBookingAssetQty 
                    sqlCommand.Parameters.Add("@lnkBookingAssetQty", SqlDbType.Decimal).Value = declnkBookingAssetQty
                    'Parameter: lnkBookingAssetEnteredBy 
                    sqlCommand.Parameters.Add("@lnkBookingAssetEnteredBy", SqlDbType.Decimal).Value = declnkBookingAssetEnteredBy
                    'Parameter: lnkBookingAssetIsConsumable 
                    sqlCommand.Parameters.Add("@lnkBookingAssetIsConsumable", SqlDbType.Bit).Value = blnlnkBookingAssetIsConsumable
                    'Parameter: lnkBookingReturnQty 
                    sqlCommand.Parameters.Add("@lnkBookingReturnQty", SqlDbType.Decimal).Value = declnkBookingReturnQty
                    'Parameter: lnkBookingIsCheckedOut 
                    sqlCommand.Parameters.Add("@lnkBookingIsCheckedOut", SqlDbType.Bit).Value = blnlnkBookingIsCheckedOut
                    'Parameter: lnkBookingCheckedOutQty 
                    sqlCommand.Parameters.Add("@lnkBookingCheckedOutQty", SqlDbType.Decimal).Value = declnkBookingCheckedOutQty
                    'Parameter: InventoryID 
                    If Not decInventoryID.HasValue Then
                        ' Here NULL overwrites whatever InventoryID the row held before; the same
                        ' holds for AssetID below.
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@InventoryID", SqlDbType.Decimal).Value = decInventoryID.Value
                    End If
                    'Parameter: AssetID 
                    If Not decAssetID.HasValue Then
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID.Value
                    End If

                    ' The affected-row count is discarded. An ID that matches no row therefore
                    ' completes with no error and no change: updating ID 5000 when no such row
                    ' exists simply returns.
                    sqlCommand.ExecuteNonQuery()
                End Using

                ' Closes after the single command; disposal at End Using would also release the
                ' connection.
                sqlConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapping pattern as the inserts, with an Update prefix and "updating" wording
            ' so the message shows which operation failed.
            Throw New ApplicationException("clsilnkBookingAsset.Update: " & _
            "Error updating record in table ""ilnkBookingAsset"": " & ex.Message, ex)
        End Try


    End Sub

#End Region

End Class
