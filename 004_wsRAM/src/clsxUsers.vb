' Wraps reads and writes on the SQL Server table [xUsers] in Shared SqlClient methods. The table's
' columns are UserID, UserName, UserPassword, UserIsActive and PrivilegeID. A few extra queries
' join xPrivileges or use a DomainUser column. Most operations come in three forms: one opens and
' closes its own connection from ApplicationVariables.gConnectionString, one runs on a
' SqlConnection the caller passes, and one also binds its commands to a SqlTransaction the caller
' passes, so several calls commit or roll back together. Filtered reads take SqlParameter arrays;
' each name, minus its leading '@', becomes a column in a WHERE clause joined with AND, and the
' Like forms compare string values with LIKE. Sort forms send the caller's order-by text through
' GetOrderByClause, which rebuilds it from a fixed column list before it is added to the SQL.
' Failures usually come back as ApplicationException naming the method and carrying the original
' exception, while ThreadAbortException is rethrown unchanged.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading

''' <summary>
''' The class has no fields and every member is Shared, so it is never instantiated. Calls share
''' only the connection string and whatever connection or transaction the caller hands in.
''' </summary>
Friend NotInheritable Class clsxUsers

#Region "clsxUsers Data Methods"

    #Region "clsxUsers Data Methods for Runtime"

    '*************************************************************************************************************
    '	Name:		[xUsers] table Insert method (+1)
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	[UserID] value of created record if automatic numbered field
    '*************************************************************************************************************
    Friend Shared Function Insert(ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long) As Long


        ' Receives the identity value read back after the INSERT and becomes the function's
        ' result.
        Dim lngRecordId As Long

        Try

            Dim strInsert As String

            ' UserID is left out of the column list so the server assigns it. All four values
            ' travel as typed parameters and are never spliced into the SQL text.
            strInsert = "INSERT INTO [xUsers] ([UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserName, @UserPassword, @UserIsActive, @PrivilegeID)"

            ' This connection belongs to this call alone. The INSERT and the identity query must
            ' both run on it, because a second connection would not see the identity generated in
            ' this session.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()


                'Add record
                Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection)
                    ' Each parameter name matches a placeholder in strInsert exactly. SqlDbType is
                    ' set per column rather than inferred: NVarChar for text, Bit for the Boolean
                    ' flag and BigInt for the Long key.
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                    scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                    ' Runs the INSERT. The next command asks the same session for @@Identity,
                    ' which returns the last identity value generated on this connection, and the
                    ' returned scalar is converted to Long when assigned.
                    scCommand.ExecuteNonQuery()
                End Using

                'Get record id
                Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
                    'Retreive primary key value
                    lngRecordId = scCommand.ExecuteScalar()
                End Using

                ' Closing explicitly before End Using makes the release point visible; disposal at
                ' End Using would close it too.
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' ThreadAbortException is rethrown with a bare Throw so its type and stack survive.
            ' Without this clause the general handler below would wrap it in an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Any other failure gets a prefix naming the method and table: a failed open, a
            ' rejected row or the identity conversion. The original exception stays reachable as
            ' InnerException.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return lngRecordId

    End Function

    '*************************************************************************************************************
    '	Name:		xUsers table Insert method (+2)
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				[UserID] field for non-automatic numbered fields
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Insert(ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strInsert As String

            ' One batch does three things: it turns IDENTITY_INSERT on for [xUsers], inserts the
            ' caller's UserID explicitly, and turns the setting off again. That way the switch is
            ' only on around this single insert.
            strInsert = "SET IDENTITY_INSERT [xUsers] ON; INSERT INTO [xUsers] ([UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID); SET IDENTITY_INSERT [xUsers] OFF"

            ' Because the connection is private to this call, the IDENTITY_INSERT switch in the
            ' batch does not touch any other caller's session.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Add record
                Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection)
                    ' The caller chooses the key, so it is sent as BigInt and nothing is read
                    ' back; the method is a Sub for that reason.
                    scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                    scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                    ' The three statements in strInsert run as one ExecuteNonQuery round trip.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' Same pass-through as in the other overloads, so a thread abort is never disguised as
            ' a data error.
            Throw
        Catch ex As Exception
            ' The message is identical to the auto-key overload's; callers tell the two apart only
            ' by the InnerException details.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table Insert method
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	[UserID] value of created record if automatic numbered field
    '*************************************************************************************************************
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long) As Long


        ' Holds the identity read back on the caller's connection and becomes the return value.
        Dim lngRecordId As Long

        Try

            Dim strInsert As String

            ' Same INSERT as the self-contained overload, but on the caller's connection. The
            ' caller must open it beforehand, because ExecuteNonQuery needs an open connection,
            ' and the caller keeps responsibility for closing it.
            strInsert = "INSERT INTO [xUsers] ([UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserName, @UserPassword, @UserIsActive, @PrivilegeID)"

            'Add record
            Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection)
                ' Parameter types match the self-contained overload, so the two behave the same
                ' for the same values.
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' The INSERT and the @@Identity query run back to back in the caller's session, so
                ' the value read is the last identity generated in that session.
                scCommand.ExecuteNonQuery()
            End Using

            'Get record id
            Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection)
                'Retreive primary key value
                lngRecordId = scCommand.ExecuteScalar()
            End Using

        Catch ex As ThreadAbortException
            ' A thread abort passes through unwrapped. The caller's connection is left in whatever
            ' state the failure left it.
            Throw
        Catch ex As Exception
            ' Nothing here closes the caller's connection on failure; it stays open and still
            ' belongs to the caller.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return lngRecordId

    End Function

    '*************************************************************************************************************
    '	Name:		xUsers table Insert method
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				[UserID] field for non-automatic numbered fields
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strInsert As String

            ' This batch does not switch IDENTITY_INSERT, unlike the self-contained explicit-key
            ' overload. If UserID is an identity column, the caller's session must already have
            ' IDENTITY_INSERT ON for [xUsers].
            strInsert = "INSERT INTO [xUsers] ([UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID)"

            'Add record
            Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection)
                ' The explicit key goes in as BigInt, the same type the Update and Delete methods
                ' use for the key.
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' No identity is read back, since the caller already knows the key it supplied.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection stays open after a failure; only the exception is raised.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table Insert method
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	[UserID] value of created record if automatic numbered field
    '*************************************************************************************************************
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long) As Long


        ' Receives the identity value read inside the caller's transaction and becomes the result.
        Dim lngRecordId As Long

        Try

            Dim strInsert As String

            ' Both commands below are built with stTransaction. SqlClient refuses to run a command
            ' on a connection with a pending local transaction unless the command carries that
            ' transaction, so these are the overloads to use inside a caller's unit of work.
            strInsert = "INSERT INTO [xUsers] ([UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserName, @UserPassword, @UserIsActive, @PrivilegeID)"

            'Add record
            Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
                ' Values are bound exactly as in the other auto-key overloads; only the
                ' transaction binding differs.
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' The new row exists only inside the transaction until the caller commits, and a
                ' rollback removes it. The identity query that follows is bound to the same
                ' transaction and session.
                scCommand.ExecuteNonQuery()
            End Using

            'Get record id
            Using scCommand As SqlCommand = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                'Retreive primary key value
                lngRecordId = scCommand.ExecuteScalar()
            End Using

        Catch ex As ThreadAbortException
            ' A thread abort leaves the transaction open. Committing or rolling it back stays the
            ' caller's job.
            Throw
        Catch ex As Exception
            ' The transaction is neither committed nor rolled back here; after this exception the
            ' caller decides its fate.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The key is valid for use by later calls in the same transaction, such as Update or
        ' GetDataRow with the same connection and stTransaction.
        Return lngRecordId

    End Function

    '*************************************************************************************************************
    '	Name:		xUsers table Insert method
    '	Purpose:	Adds a record to the [xUsers] table
    '	Inputs:		 
    '				[UserID] field for non-automatic numbered fields
    '				All fields except [UserID] field for automatic numbered fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strInsert As String

            ' Like the connection-only explicit-key overload, this does not switch
            ' IDENTITY_INSERT, so the caller's session must already allow an explicit UserID if
            ' the column is an identity column.
            strInsert = "INSERT INTO [xUsers] ([UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID]) VALUES " & _
                "(@UserID, @UserName, @UserPassword, @UserIsActive, @PrivilegeID)"

            'Add record
            Using scCommand As SqlCommand = New SqlCommand(strInsert, scConnection, stTransaction)
                ' The explicit UserID is bound as BigInt alongside the four data columns.
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' The insert takes effect only when the caller commits stTransaction.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapping here does not roll back; the caller's transaction may still hold earlier
            ' work from the same unit.
            Dim strMessage As String = "clsxUsers.Insert: Error inserting record to table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method (+1)
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		All table fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strUpdate As String

            ' Every data column is overwritten, so callers must pass current values for fields
            ' they do not mean to change. UserID only selects the row and is never modified. If no
            ' row has that UserID, zero rows are affected and no error is raised.
            strUpdate = "UPDATE [xUsers] SET [UserName] = @UserName, [UserPassword] = @UserPassword, [UserIsActive] = @UserIsActive, " & _
                "[PrivilegeID] = @PrivilegeID WHERE [UserID] = @UserID"

            ' A fresh connection is opened just for this statement and released when the Using
            ' block ends.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection)
                    ' The key is bound as BigInt, matching the Insert overloads. The four data
                    ' values follow with the same types Insert uses.
                    scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                    scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                    scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                    scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                    ' The affected-row count is discarded, so an update of a missing UserID looks
                    ' the same to the caller as a successful one.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' Thread aborts are rethrown as-is, as in every data method here.
            Throw
        Catch ex As Exception
            ' Constraint or conversion errors from the server arrive here and are wrapped with the
            ' method name.
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method (+2)
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal lngUserID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Filled once the SET list below is complete.
        Dim strUpdate As String
        ' Collects one "[Column] = @Column" assignment per caller parameter, in the order the
        ' parameters were passed.
        Dim strUpdateParams As New List(Of String)

        Try

            ' The caller's parameters decide which columns change; columns not named keep their
            ' stored values.
            For Each spCurrent As SqlParameter In aspParams
                ' Each name must start with '@', because the same name serves both as the SQL
                ' placeholder and, with the '@' removed, as the column name. A bad name throws
                ' here before any connection opens, and the handler below then wraps that
                ' exception a second time.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' For example, a parameter named @UserIsActive produces "[UserIsActive] =
                ' @UserIsActive". TrimStart removes only leading '@' characters; the rest of the
                ' name is used as the bracketed column.
                strUpdateParams.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' Parameters @UserName and @PrivilegeID yield "UPDATE [xUsers] SET [UserName] =
            ' @UserName, [PrivilegeID] = @PrivilegeID WHERE [UserID] = @UserID". With no
            ' parameters the SET list is empty; the server rejects the statement and the error
            ' surfaces as ApplicationException.
            strUpdate = "UPDATE [xUsers] SET " & String.Join(", ", strUpdateParams.ToArray()) & _
                " WHERE [UserID] = @UserID"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection)
                    ' The method adds the key itself. Also passing @UserID in aspParams would put
                    ' a second parameter of that name on the command and a "[UserID] = @UserID"
                    ' term into the SET list.
                    scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    ' The caller's SqlParameter objects join this command unchanged, so their
                    ' type, size and value apply as set. A SqlParameter can belong to only one
                    ' command's collection at a time, so callers build fresh ones for each call.
                    scCommand.Parameters.AddRange(aspParams)

                    ' The statement runs once; the row count it returns is ignored.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' Rethrown without wrapping so the abort keeps its type.
            Throw
        Catch ex As Exception
            ' This also wraps the missing-'@' ApplicationException thrown in the loop above, so
            ' callers may see it as an inner exception.
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		All table fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strUpdate As String

            ' Same full-row update as the self-contained overload, run on the caller's connection,
            ' which must already be open.
            strUpdate = "UPDATE [xUsers] SET [UserName] = @UserName, [UserPassword] = @UserPassword, [UserIsActive] = @UserIsActive, " & _
                "[PrivilegeID] = @PrivilegeID WHERE [UserID] = @UserID"

            ' No transaction is attached. If the caller's connection has a pending transaction,
            ' the transaction overload below must be used instead.
            Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection)
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' The connection is neither opened nor closed here; its state after the call is
                ' exactly what the caller passed in.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            ' The caller's connection is left open on a thread abort as well.
            Throw
        Catch ex As Exception
            ' Server errors such as constraint violations are wrapped; the connection remains
            ' usable unless the error itself broke it.
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngUserID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Built from the caller's parameters exactly as in the self-contained partial update.
        Dim strUpdate As String
        Dim strUpdateParams As New List(Of String)

        Try

            ' Each caller parameter becomes one assignment; order in the SQL follows order in
            ' aspParams.
            For Each spCurrent As SqlParameter In aspParams
                ' The '@' check runs before the statement is sent, so a malformed name changes
                ' nothing in the database.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' An @UserName parameter gives "[UserName] = @UserName"; the bracketed part is the
                ' name after its leading '@' characters are removed.
                strUpdateParams.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' An empty aspParams leaves "SET  WHERE", which the server rejects; at least one
            ' parameter is needed for a valid statement.
            strUpdate = "UPDATE [xUsers] SET " & String.Join(", ", strUpdateParams.ToArray()) & _
                " WHERE [UserID] = @UserID"

            ' Runs on the caller's open connection; nothing here opens or closes it.
            Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection)
                ' The key parameter is added before the caller's ones. SQL Server binds by name,
                ' so this order is not significant.
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                ' The caller's parameter objects become part of this command's collection.
                scCommand.Parameters.AddRange(aspParams)

                ' The update is applied immediately, since no transaction is involved.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		All table fields
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long, ByVal strUserName As String, ByVal strUserPassword As String, ByVal blnUserIsActive As Boolean, ByVal lngPrivilegeID As Long)

        Try

            Dim strUpdate As String

            ' Full-row update inside the caller's transaction; every data column is replaced and
            ' UserID only picks the row.
            strUpdate = "UPDATE [xUsers] SET [UserName] = @UserName, [UserPassword] = @UserPassword, [UserIsActive] = @UserIsActive, " & _
                "[PrivilegeID] = @PrivilegeID WHERE [UserID] = @UserID"

            ' Binding to stTransaction is required when the connection has a pending transaction.
            ' The change becomes visible to other sessions only after the caller commits.
            Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection, stTransaction)
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                scCommand.Parameters.Add("@UserName", SqlDbType.NVarChar).Value = strUserName
                scCommand.Parameters.Add("@UserPassword", SqlDbType.NVarChar).Value = strUserPassword
                scCommand.Parameters.Add("@UserIsActive", SqlDbType.Bit).Value = blnUserIsActive
                scCommand.Parameters.Add("@PrivilegeID", SqlDbType.BigInt).Value = lngPrivilegeID

                ' A missing UserID affects zero rows and is not reported as an error.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		xUsers table Update method
    '	Purpose:	Updates a record in the [xUsers] table
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long, ByVal ParamArray aspParams() As SqlParameter)

        ' Assembled from the caller's parameters, as in the other partial updates.
        Dim strUpdate As String
        Dim strUpdateParams As New List(Of String)

        Try

            ' One SET term per parameter, in caller order.
            For Each spCurrent As SqlParameter In aspParams
                ' A name without '@' aborts before any SQL runs, so the transaction gains no
                ' partial work from this call.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' For instance @PrivilegeID becomes "[PrivilegeID] = @PrivilegeID"; only leading
                ' '@' characters are trimmed.
                strUpdateParams.Add("[" & spCurrent.ParameterName.TrimStart("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' With zero parameters the SET list is empty and the statement fails at the server;
            ' the caller then decides whether to roll back.
            strUpdate = "UPDATE [xUsers] SET " & String.Join(", ", strUpdateParams.ToArray()) & _
                " WHERE [UserID] = @UserID"

            ' The command runs inside stTransaction, so the change can be rolled back with the
            ' rest of the unit.
            Using scCommand As SqlCommand = New SqlCommand(strUpdate, scConnection, stTransaction)
                scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                ' The caller's parameters join this command's collection and supply all the SET
                ' values.
                scCommand.Parameters.AddRange(aspParams)

                ' The row count is discarded; a missing UserID does not raise.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method (0+)
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow() As DataRow

        ' Stays Nothing when the table is empty, which is the method's way of saying no row was
        ' found.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' There is no WHERE and no ORDER BY, so the row returned is whichever the server
            ' delivers first. All rows are still copied into dtTable before the first one is
            ' taken.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            ' A connection opened and closed within this call, from the application's connection
            ' string.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                ' The command text has no parameters, so nothing is added before the adapter runs
                ' it.
                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                    ' The adapter runs the SELECT through Fill; the connection is already open, so
                    ' Fill leaves it open.
                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        ' The table is named "xUsers". The returned row keeps a reference to it
                        ' through DataRow.Table, and disposing the table at the end of this block
                        ' does not clear its rows, so the caller can still read the row.
                        Using dtTable As New DataTable("xUsers")

                            ' Fill adds the five selected columns to dtTable from the result
                            ' schema, then loads every row.
                            daDataAdapter.Fill(dtTable)

                            ' An empty table returns Nothing instead of raising, so callers test
                            ' the result before reading columns.
                            If dtTable.Rows.Count > 0 Then
                                ' Only index 0 is kept; any further rows are discarded with the
                                ' table.
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using

                    End Using


                End Using

                ' Closed after the DataTable work is done; the row needs no open connection to be
                ' read.
                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' The abort passes through without being wrapped.
            Throw
        Catch ex As Exception
            ' Fill or open failures are reported under the GetDataRow name with the original as
            ' InnerException.
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' Either the first row or Nothing.
        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method (1+)
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless at least one row matches every condition.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            ' Collects one "[Column] = @Column" condition per caller parameter.
            Dim saWhereParams As New List(Of String)

            ' The base SELECT; a WHERE clause is added only when parameters are given.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            ' Each parameter both names a column and supplies its value, so a caller filters by
            ' building SqlParameter objects named after columns.
            For Each spCurrent As SqlParameter In aspParams
                ' A name without '@' cannot serve as a placeholder, so it is rejected before
                ' anything is sent.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name. For example, @UserName = "admin"
                ' with @UserIsActive = True yields "[UserName] = @UserName AND [UserIsActive] =
                ' @UserIsActive".
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' With no parameters the query stays unfiltered and behaves like the parameterless
            ' overload.
            If saWhereParams.Count > 0 Then
                ' Join, the Visual Basic runtime function, glues the conditions with " AND ", so
                ' every condition must hold for a row to match.
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            ' Opened only after the SQL text is complete, so a bad parameter name never costs a
            ' connection.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The caller's parameters supply the values for the placeholders built above;
                    ' their names must match those placeholders exactly.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        Using dtTable As New DataTable("xUsers")

                            ' All matching rows are loaded even though only the first is returned.
                            daDataAdapter.Fill(dtTable)

                            ' No match gives Nothing; the caller cannot tell "no match" from
                            ' "table empty".
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            ' A thread abort keeps its own type.
            Throw
        Catch ex As Exception
            ' This wraps both server errors and the missing-'@' exception from the loop.
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The first matching row, in whatever order the server returned the rows, or Nothing.
        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRowLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params
    '				(only returns fist row)
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Set to the first row found, if any.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            ' The base SELECT, filtered below only when parameters are given.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Only values whose runtime type is String are compared with LIKE. The caller puts
                ' wildcards into the value itself: @UserName = "adm%" yields "[UserName] LIKE
                ' @UserName" and matches names starting with adm. A value with no % or _ acts as a
                ' plain match.
                If TypeOf spCurrent.Value Is String Then
                    ' Trim strips the '@' to form the bracketed column name, while the placeholder
                    ' keeps it.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Numbers, Booleans and any other non-string value fall back to equality, so
                    ' @PrivilegeID = 3 gives "[PrivilegeID] = @PrivilegeID".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' No parameters means every row qualifies and the first one is returned.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The parameter values are sent as they are, so wildcard characters inside a
                    ' string value reach LIKE unchanged.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        Using dtTable As New DataTable("xUsers")

                            ' Every matching row is fetched into the table, then only the first is
                            ' kept.
                            daDataAdapter.Fill(dtTable)

                            ' Nothing is returned when the pattern matches no row.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Same wrapping as the other readers; the inner exception carries the server's or the
            ' name check's message.
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The first row matching all LIKE and equality conditions, or Nothing.
        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method
    '	Purpose:	Returns table data based on the table's unique index(es) 
    '				(only returns first row).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal lngUserID As Long) As DataRow

        ' Nothing unless a row has this UserID.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' The key is a parameter, so this overload needs no SqlParameter from the caller.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' AddWithValue infers BigInt from the Long argument. Rows(0) is taken however
                    ' many rows match.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        Using dtTable As New DataTable("xUsers")

                            daDataAdapter.Fill(dtTable)

                            ' A missing UserID gives Nothing instead of an exception.
                            If dtTable.Rows.Count > 0 Then
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The row for the requested UserID, or Nothing.
        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method (0+)
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable() As DataTable

        ' Created inside the adapter block and returned undisposed, so the caller owns it.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' Every row and all five columns, unsorted.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        ' Fill adds the five columns from the result schema, so the table has them
                        ' even when it has no rows.
                        dtRecords = New DataTable("xUsers")

                        ' Loads the whole table into memory in one call.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' Never Nothing on success; an empty [xUsers] gives a table with columns but no rows.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable sort method (0+)
    '	Purpose:	Returns table data based on SORTBY parameter.
    '	Inputs:		Optional column names in SORTBY parameter
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' Returned to the caller, who owns it.
        Dim dtRecords As DataTable

        Try

            ' GetOrderByClause rebuilds the sort text from known columns, so "username desc"
            ' becomes "[UserName] DESC". An unknown column, a third word or a direction other than
            ' ASC or DESC throws, and the handler below wraps that in a second
            ' ApplicationException.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The clause is concatenated rather than parameterized because ORDER BY column names
            ' cannot be SQL parameters. Only the rebuilt text reaches the statement.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        ' Rows arrive in the requested order and Fill adds them in that order, so
                        ' the table's row order is the sort order.
                        dtRecords = New DataTable("xUsers")

                        ' Fill loads every row, already sorted by the server.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' A sort text rejected by GetOrderByClause ends up here, wrapped once more.
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' All rows sorted as requested.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method (1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		None or specified fields
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Handed back to the caller undisposed.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' One equality condition per caller parameter, later joined with AND.
            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            ' Each SqlParameter names a column by its ParameterName and supplies the value to
            ' match.
            For Each spCurrent As SqlParameter In aspParams
                ' A parameter name without the leading '@' stops the call before any SQL runs.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' @PrivilegeID = 2 turns into "[PrivilegeID] = @PrivilegeID"; Trim removes the '@'
                ' from both ends of the name to form the column.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' With no parameters the result is every row, just as GetDataTable() returns.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The caller's parameters supply the values; their objects now belong to this
                    ' command's collection.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        ' All matching rows, unsorted.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A table with the five columns, empty when nothing matches.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable sort method (1+)
    '	Purpose:	Returns table data based on params and SORTBY parameter.
    '	Inputs:		Column names in SORTBY parameter and specified fields
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' The caller owns the returned table.
        Dim dtRecords As DataTable

        Try

            ' The sort text is checked before any SQL is built, so an invalid sort fails the call
            ' without touching the database.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            ' The base SELECT that the WHERE and ORDER BY parts extend.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The same equality terms as the unsorted GetDataTable(ParamArray).
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters means the sort applies to the whole table.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' ORDER BY comes after the optional WHERE so the clauses stay in valid order, for
            ' example "... WHERE [UserName] = @UserName ORDER BY [UserID] ASC".
            strSelect &= " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' Parameter values are bound; the ORDER BY text contains no placeholders.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        ' Rows land in the table in server order, which is the requested sort.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The filtered rows in the requested order.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		None or specified fields and wildcards
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Owned by the caller once returned.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The value's runtime type picks the operator: a String uses LIKE with whatever
                ' wildcards the caller put in it, so @UserName = "%min" finds names ending in
                ' "min".
                If TypeOf spCurrent.Value Is String Then
                    ' The column name is the parameter name with '@' trimmed from both ends.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Non-string values use equality, so @UserIsActive = False gives
                    ' "[UserIsActive] = @UserIsActive".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' With no parameters every row is returned.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' Values are bound as parameters; only the wildcard characters in them carry
                    ' pattern meaning.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        ' All rows satisfying every LIKE and equality term.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A table with the five columns; empty when no row matches.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLike sort method (1+)
    '	Purpose:	Returns table data based on SORTBY parameter with string fields 
    '				and wildcards supplied in params.
    '	Inputs:		Column names in SORTBY parameter and specified fields or wildcards.
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returned undisposed; the caller owns it.
        Dim dtRecords As DataTable

        Try

            ' Validated first, so a bad sort text fails the call before the WHERE is built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' String values use LIKE and everything else uses equality, as in
                ' GetDataTableLike.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' The rebuilt ORDER BY goes after the WHERE, for example "... WHERE [UserName] LIKE
            ' @UserName ORDER BY [UserName] ASC".
            strSelect &= " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The caller's parameter objects are attached to this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        ' Rows arrive already sorted and are stored in that order.
                        daDataAdapter.Fill(dtRecords)

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' Matching rows in the requested order.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal lngUserID As Long) As DataTable

        ' The caller owns the returned table.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' Unlike GetDataRow(lngUserID), this returns every matching row in a table rather than
            ' just the first.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' The Long key is bound as BigInt by AddWithValue.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        ' The table is empty when no row has this UserID.
                        daDataAdapter.Fill(dtRecords)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A table with the five columns and the rows for this UserID.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable sort method
    '	Purpose:	Returns table data based on the table's unique index(es) and SORTBY Parameter
    '	Inputs:		All fields that make up the table's unique index(es) and SORTBY Parameter
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngUserID As Long) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            ' The sort text goes through validation even though the filter is by key, so an
            ' invalid sort still fails the call.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The WHERE comes before ORDER BY in the fixed text, so only the validated clause is
            ' appended.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                        "WHERE [UserID] = @UserID ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' The key is the only parameter; the sort has none.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dtRecords = New DataTable("xUsers")

                        daDataAdapter.Fill(dtRecords)

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' Rows for this UserID in the requested order.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method (0+)
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet() As DataSet

        ' A new DataSet per call, owned by the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' Every row and all five columns, unsorted.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        ' The DataSet starts empty; Fill creates its only table.
                        dsRecords = New DataSet

                        ' Fill with a table name creates a DataTable called "xUsers" inside the
                        ' new DataSet, so callers read ds.Tables("xUsers"). An empty result still
                        ' yields that table with its columns.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A DataSet holding one table named "xUsers".
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet sort method (0+)
    '	Purpose:	Returns table data based on SORTBY parameter.
    '	Inputs:		Optional column names in SORTBY parameter
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' The caller owns the returned DataSet.
        Dim dsRecords As DataSet

        Try

            ' Rebuilt from the allowed column list; an invalid term throws and is wrapped below.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The validated clause is appended to the unfiltered SELECT.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' The "xUsers" table receives the rows in the requested order.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' One table named "xUsers", sorted as requested.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method (1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		None or specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned to the caller undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' @UserName = "admin" gives "[UserName] = @UserName"; the terms are later joined
                ' with AND.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' Without parameters the DataSet holds every row.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' Values come only from the caller's parameters, whose names must match the
                    ' placeholders built above.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' The single table in the DataSet is named "xUsers", whatever the filter.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A DataSet with one "xUsers" table of matching rows.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet sort method (1+)
    '	Purpose:	Returns table data based on params and SORTBY parameter.
    '	Inputs:		Column names in SORTBY parameter and specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' An invalid sort fails the call before any filter SQL is assembled.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality only; the Like variants are the ones that use LIKE for strings.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' Appended after the WHERE, so a filtered and sorted query reads "... WHERE ... ORDER
            ' BY [Column] ASC|DESC".
            strSelect &= " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' Binds the caller's parameter objects to this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' Rows are stored in the "xUsers" table in sorted order.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' Matching rows, sorted, in one table named "xUsers".
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		None or specified fields and wildcards
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The Value's runtime type decides: a string such as "a_min" makes LIKE treat _ as
                ' any single character, while a number stays an equality test.
                If TypeOf spCurrent.Value Is String Then
                    ' The placeholder keeps its '@' while the bracketed column has it trimmed.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Booleans, numbers and other values compare with "=".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' Wildcards travel inside the parameter values, not in the SQL text.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' Results go into the DataSet's "xUsers" table.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' One "xUsers" table with every row matching the patterns and values.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike sort method (1+)
    '	Purpose:	Returns table data based on SORTBY parameter with string fields 
    '				and wildcards supplied in params.
    '	Inputs:		Column names in SORTBY parameter and specified fields or wildcards.
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' The sort is validated before the filter loop, so an invalid sort fails the call
            ' before any filter term is built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Same LIKE-or-equals choice as GetDataSetLike.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' ORDER BY goes after the optional WHERE.
            strSelect &= " ORDER BY " & strOrderBy

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The caller's parameter objects become part of this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' Sorted rows go into the "xUsers" table.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' One sorted "xUsers" table of matching rows.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on the table's unique index(es)
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal lngUserID As Long) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String


            ' A filter on the key; the result may hold zero rows or more.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"


            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' The Long key becomes a BigInt parameter.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' The "xUsers" table is created even when no row matches.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' One "xUsers" table with the rows for this UserID.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet sort method
    '	Purpose:	Returns table data based on the table's unique index(es) and SORTBY parameter.
    '	Inputs:		All fields that make up the table's unique index(es) and SORTBY parameter
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngUserID As Long) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' Sorting a key-filtered result still goes through validation, even when the filter
            ' leaves one row or none.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String


            ' The validated sort follows the fixed WHERE on UserID.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                        "WHERE [UserID] = @UserID ORDER BY " & strOrderBy


            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' The key is the only bound value.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' Rows are stored sorted in the "xUsers" table.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' One table with this UserID's rows in the requested order.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		GetRecord method
    '	Purpose:	Returns record data for the record's unique index(es)
    '	Inputs:		All fields that make up the record's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal lngUserID As Long) As DataSet

        ' Owned by the caller once returned.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String


            ' Same query and result shape as GetDataSet(lngUserID): one table named "xUsers",
            ' empty when the UserID is absent.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"


            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                    ' AddWithValue infers BigInt from the Long argument.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' The named table lets callers use ds.Tables("xUsers") whether or not a
                        ' row was found.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using


                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors are reported under the GetRecord name.
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A DataSet with one "xUsers" table.
        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		GetRecord method (1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                ' A missing '@' is caught before any SQL is assembled or sent.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' Each parameter becomes an equality test on the column it names, for example
                ' "[UserID] = @UserID".
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters means every row is returned.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The caller's parameter objects supply the values and join this command's
                    ' collection.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' The single result table is named "xUsers".
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using

                End Using

                scConnection.Close()

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Both the name-check exception and server errors are wrapped under GetRecord.
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecordLike method (1+)
    '	Purpose:	Returns record data based on string fields and wildcards supplied in params
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' String values switch to LIKE, so the caller can pass "j%" to match names
                ' starting with j.
                If TypeOf spCurrent.Value Is String Then
                    ' The column name comes from the parameter name with '@' trimmed.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Non-string values such as a Long PrivilegeID keep exact equality.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' All terms must hold, since they are joined with AND.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                    ' The parameters are bound as supplied.
                    scCommand.Parameters.AddRange(aspParams)

                    Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                        dsRecords = New DataSet

                        ' Matching rows go into the DataSet's "xUsers" table.
                        daDataAdapter.Fill(dsRecords, "xUsers")

                    End Using

                End Using

                scConnection.Close()
            End Using


        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapped under GetRecord, like the other GetRecord overloads.
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

#End Region

    #Region "clsxUsers Data Methods for Data Cache"

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Stays Nothing when the query returns no rows.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' Unfiltered and unsorted, so "first" means whichever row the server sends first.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' The caller's connection is used as given. SqlDataAdapter.Fill opens a closed
            ' connection and closes it again afterwards, while an open one is left open, so this
            ' works either way.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                ' The adapter wraps the command that already carries the caller's connection.
                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Every row is loaded before the first one is picked.
                        daDataAdapter.Fill(dtTable)

                        ' An empty table yields Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection is not closed here after a failure, except that Fill
            ' restores a connection it opened itself.
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' The first row or Nothing.
        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method(1+)
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless some row matches every condition.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' "@UserName" becomes "[UserName] = @UserName"; each condition is one column
                ' equality.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' With no parameters the method behaves like GetDataRow(scConnection).
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The parameter objects now belong to this command; callers create new ones for
                ' each call.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Fill opens and restores the caller's connection if it was closed.
                        daDataAdapter.Fill(dtTable)

                        ' Only the first matching row is returned; the rest are discarded.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRowLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params
    '				(only returns fist row)
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless a row matches.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' A String value selects LIKE, with the caller's wildcards inside it, for example
                ' "%adm%".
                If TypeOf spCurrent.Value Is String Then
                    ' The column name is the parameter name with '@' trimmed.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Non-strings compare by equality.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' Values are bound as parameters, not placed in the SQL text.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Fill works whether the caller's connection is open or closed.
                        daDataAdapter.Fill(dtTable)

                        ' No match gives Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method
    '	Purpose:	Returns table data based on the table's unique index(es) 
    '				(only returns first row).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataRow

        ' Nothing unless a row has this UserID.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' A lookup by key on the caller's connection.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The Long key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Fill leaves the caller's connection in the state it found it.
                        daDataAdapter.Fill(dtTable)

                        ' A missing key yields Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Returned undisposed to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' All rows, no filter, no sort.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' The caller's connection may be open or closed, because Fill handles either.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    ' The table is named "xUsers" and receives its columns from Fill.
                    dtRecords = New DataTable("xUsers")

                    ' Loads the entire table.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        ' A table with every row.
        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableSort method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters, and SortBy String
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' For example " UserID , userName DESC" becomes "[UserID] ASC, [UserName] DESC". Extra
            ' spaces around terms are dropped, and a missing direction defaults to ASC.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' Only the rebuilt text is appended, never the caller's raw input.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy


            ' Fill opens the caller's connection if needed and restores its state.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows are stored in sorted order.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method(1+)
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality terms on the named columns, e.g. "[UserIsActive] = @UserIsActive".
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' With no parameters every row is returned.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameters are attached to this command.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Only rows matching every condition are loaded.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableSort method(1+)
    '	Purpose:	Returns table data based on optional parameters specified, and sort criteria
    '	Inputs:		Optional number of fields specified by parameters, and sort parameter
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' Validated before anything else, so a bad sort never reaches the server.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' The same equality filter as GetDataTable(scConnection, aspParams).
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' Sorting follows the filter in the statement.
            strSelect &= " ORDER BY " & strOrderBy


            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' Values for the WHERE terms; the ORDER BY needs none.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Sorted, filtered rows.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returned undisposed.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' A String value makes the term a LIKE pattern.
                If TypeOf spCurrent.Value Is String Then
                    ' For example, @UserName = "%x%" gives "[UserName] LIKE @UserName", matching
                    ' any name that contains x.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Other value types keep "=" comparison.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameters are bound.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows matching every term.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLikeSort method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		Optional number of fields and wildcards specified by parameters, sort columns
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' An invalid sort throws here and is wrapped below.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE for strings, "=" for everything else.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' The order goes after the WHERE.
            strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameter objects join this command.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Sorted rows matching the patterns.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' A filter on the key, returning a table rather than a single row.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The Long key becomes a BigInt parameter.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Empty when the UserID is absent.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' Validated even though the result is limited to one key.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The validated sort follows the fixed WHERE.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                        "WHERE [UserID] = @UserID ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The key is the only bound value.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows for the key, in the requested order.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' Returned undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' All rows, unfiltered and unsorted.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' Fill handles a closed or open caller connection.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    ' An empty DataSet that Fill populates with one table.
                    dsRecords = New DataSet()

                    ' Creates the "xUsers" table inside the DataSet.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetSort method
    '	Purpose:	Returns table data based on optional parameters specified and SortBy String.
    '	Inputs:		Optional number of fields specified by parameters, and SortBy String
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' An invalid sort term throws here and is then wrapped.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' Only the rebuilt sort text reaches the statement.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' The "xUsers" table holds the rows in sorted order.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method(1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		None or specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Each parameter adds one equality term.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters returns every row.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' Values are bound from the caller's parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' The result goes into a table named "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet sort method (1+)
    '	Purpose:	Returns table data based on params and SORTBY parameter.
    '	Inputs:		Column names in SORTBY parameter and specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' Validated before the filter terms are built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality on each named column.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' ORDER BY follows the optional WHERE.
            strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameters are attached to this command.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Sorted, filtered rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		None or specified fields and wildcards
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE for string values, so wildcards in the value drive matching.
                If TypeOf spCurrent.Value Is String Then
                    ' The bracketed column is the name with '@' trimmed.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' "=" for other types.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' Values are bound as parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Matching rows in the "xUsers" table.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike sort method (1+)
    '	Purpose:	Returns table data based on SORTBY parameter with string fields 
    '				and wildcards supplied in params.
    '	Inputs:		Column names in SORTBY parameter and specified fields or wildcards.
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' The sort is checked before the WHERE is built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE or "=", depending on the value's runtime type.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' The sort is appended last.
            strSelect &= " ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameter objects are attached.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Sorted rows matching the patterns.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' A filter on the key.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' BigInt inferred from the Long argument.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' The "xUsers" table is empty if the key is missing.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' Validated even for a single-key result.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The validated sort follows the WHERE on UserID.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                        "WHERE [UserID] = @UserID ORDER BY " & strOrderBy

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The key is the only parameter.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' One "xUsers" table, sorted.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecord method
    '	Purpose:	Returns record data for the record's unique index(es)
    '	Inputs:		All fields that make up the record's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngUserID As Long) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' Same query as GetDataSet(scConnection, lngUserID).
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The Long key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' The result table is named "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecord method (1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                ' The '@' prefix is required so the name can serve as both placeholder and column.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' Equality terms joined with AND below.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' An empty aspParams returns all rows.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' The caller's parameters supply the values.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Rows go into "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecordLike method (1+)
    '	Purpose:	Returns record data based on string fields and wildcards supplied in params
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned undisposed.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' A String value means LIKE with the caller's wildcards.
                If TypeOf spCurrent.Value Is String Then
                    ' For example @UserName = "b%" gives "[UserName] LIKE @UserName".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Other types use "=".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' Every term must hold.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection)

                ' Values are bound as parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Matching rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using


        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

#End Region

    #Region "clsxUsers Data Methods for Transactions"

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Nothing if the read finds no rows.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' Unfiltered; the first row is whatever the server sends first.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' Bound to stTransaction, so the read sees rows this transaction has inserted or
            ' changed but not yet committed. On a connection with an open transaction, SqlClient
            ' rejects a command that lacks it.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Runs inside the caller's transaction.
                        daDataAdapter.Fill(dtTable)

                        ' An empty result gives Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method(1+)
    '	Purpose:	Returns table data based on optional parameters specified 
    '				(only returns first row).
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless a row matches all terms.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality per named column.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters means no filter.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                ' The caller's parameter objects are bound.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Loads every matching row, including changes this transaction has not yet
                        ' committed.
                        daDataAdapter.Fill(dtTable)

                        ' Only the first row is returned.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRowLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params
    '				(only returns fist row)
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing unless something matches.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' String values become LIKE patterns.
                If TypeOf spCurrent.Value Is String Then
                    ' For example @UserName = "%ad%" gives "[UserName] LIKE @UserName".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Everything else uses "=".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            ' The command carries the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                ' Values are bound from the caller's parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Reads within the transaction.
                        daDataAdapter.Fill(dtTable)

                        ' No match yields Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataRow method
    '	Purpose:	Returns table data based on the table's unique index(es) 
    '				(only returns first row).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataRow
    '*************************************************************************************************************
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long) As DataRow

        ' Nothing unless this UserID exists within the transaction's view.
        Dim drRecord As DataRow = Nothing

        Try

            Dim strSelect As String

            ' A lookup by key.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            ' Enlisted in stTransaction, so a row inserted earlier in the same transaction is
            ' found.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
                ' The Long key becomes BigInt.
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    Using dtTable As New DataTable("xUsers")

                        ' Fill runs the query inside the transaction.
                        daDataAdapter.Fill(dtTable)

                        ' A missing key yields Nothing.
                        If dtTable.Rows.Count > 0 Then
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataRow: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return drRecord

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' All rows, unsorted.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' The read belongs to the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    ' The table is named "xUsers".
                    dtRecords = New DataTable("xUsers")

                    ' Loads every row visible in the transaction.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableSort method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters, and SortBy String
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' An invalid sort fails before the database is queried, so the transaction is
            ' untouched by this call.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' Only validated sort text is appended.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy


            ' Runs inside stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows are stored sorted.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method(1+)
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality term per parameter.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters means all rows.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                ' The caller's parameters are attached to this command.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows matching every term.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableSort method(1+)
    '	Purpose:	Returns table data based on optional parameters specified, and sort criteria
    '	Inputs:		Optional number of fields specified by parameters, and sort parameter
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' Validated first; the wrapped error leaves the transaction for the caller to resolve.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality terms.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' ORDER BY after the optional WHERE.
            strSelect &= " ORDER BY " & strOrderBy


            ' Runs in stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Sorted, filtered rows.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE for string values.
                If TypeOf spCurrent.Value Is String Then
                    ' The column is the parameter name with '@' trimmed.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' "=" for other types.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Rows matching the patterns.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTableLikeSort method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		Optional number of fields and wildcards specified by parameters, sort columns
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' The sort is validated before the filter is built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE or "=", depending on the value's type.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' The sort is appended last.
            strSelect &= " ORDER BY " & strOrderBy


            ' Runs inside stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Sorted rows that match.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long) As DataTable

        ' Returned to the caller.
        Dim dtRecords As DataTable

        Try

            Dim strSelect As String

            ' A filter on the key, returning a table.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            ' Enlisted in the transaction so uncommitted rows with this key are visible.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Empty when the key is absent.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataTable method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataTable
    '*************************************************************************************************************
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long) As DataTable

        ' Owned by the caller.
        Dim dtRecords As DataTable

        Try

            ' Validated even for a key lookup.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' The validated sort follows the fixed WHERE.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                        "WHERE [UserID] = @UserID ORDER BY " & strOrderBy

            ' Runs inside stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dtRecords = New DataTable("xUsers")

                    ' Sorted rows for this key.
                    daDataAdapter.Fill(dtRecords)

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataTable: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dtRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on optional parameters specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' All rows.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"


            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet()

                    ' The DataSet gets one table named "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetSort method
    '	Purpose:	Returns table data based on optional parameters specified and SortBy String.
    '	Inputs:		Optional number of fields specified by parameters, and SortBy String
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' The sort is validated before any SQL is built.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            ' Only rebuilt sort text is appended.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]" & _
                        " ORDER BY " & strOrderBy


            ' Runs in stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Sorted rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method(1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		None or specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality per named column.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' No parameters means every row.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            ' The command carries the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                ' The caller's parameters are attached.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Rows go into the "xUsers" table.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet sort method (1+)
    '	Purpose:	Returns table data based on params and SORTBY parameter.
    '	Inputs:		Column names in SORTBY parameter and specified fields
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' An invalid sort fails before the query runs.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Equality terms.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' ORDER BY after the WHERE.
            strSelect &= " ORDER BY " & strOrderBy

            ' Enlisted in stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Sorted rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike method (1+)
    '	Purpose:	Returns table data based on string fields and wildcards supplied in params.
    '	Inputs:		None or specified fields and wildcards
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Strings become LIKE patterns.
                If TypeOf spCurrent.Value Is String Then
                    ' The placeholder keeps its '@' and the column drops it.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' Other types use "=".
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If


            ' Runs in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Matching rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSetLike sort method (1+)
    '	Purpose:	Returns table data based on SORTBY parameter with string fields 
    '				and wildcards supplied in params.
    '	Inputs:		Column names in SORTBY parameter and specified fields or wildcards.
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            ' The sort is validated first.
            strOrderBy = GetOrderByClause(strOrderBy)

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' LIKE or "=", by the value's type.
                If TypeOf spCurrent.Value Is String Then
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If
            ' The sort is appended after the WHERE.
            strSelect &= " ORDER BY " & strOrderBy

            ' Enlisted in stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Sorted, matching rows.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetDataSet method
    '	Purpose:	Returns table data based on the table's unique index(es).
    '	Inputs:		All fields that make up the table's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            ' A filter on the key.
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"

            ' Runs inside stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Empty table if the key is absent.
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		GetRecord method
    '	Purpose:	Returns record data for the record's unique index(es)
    '	Inputs:		All fields that make up the record's unique index(es).
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String


            ' Same query as GetDataSet(scConnection, stTransaction, lngUserID).
            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers] " & _
                "WHERE [UserID] = @UserID"


            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' One table named "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecord method (1+)
    '	Purpose:	Returns table data based on params specified.
    '	Inputs:		Optional number of fields specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Owned by the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String

            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                ' A name without '@' is rejected before the query runs.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' One equality term per parameter.
                saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
            Next

            ' All rows when no parameters are given.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            ' Runs inside stTransaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Rows go into "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table GetRecordLike method (1+)
    '	Purpose:	Returns record data based on string fields and wildcards supplied in params
    '	Inputs:		Optional number of fields and wildcards specified by parameters
    '	Returns:	DataSet
    '*************************************************************************************************************
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Returned to the caller.
        Dim dsRecords As DataSet

        Try

            Dim strSelect As String
            Dim saWhereParams As New List(Of String)

            strSelect = "SELECT [UserID], [UserName], [UserPassword], [UserIsActive], [PrivilegeID] FROM [xUsers]"

            For Each spCurrent As SqlParameter In aspParams

                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " &
                                                   spCurrent.ParameterName)
                End If

                ' LIKE for string values.
                If TypeOf spCurrent.Value Is String Then
                    ' For example @UserName = "%1" matches names ending in 1.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] LIKE " & spCurrent.ParameterName)
                Else
                    ' "=" for others.
                    saWhereParams.Add("[" & spCurrent.ParameterName.Trim("@"c) & "] = " & spCurrent.ParameterName)
                End If
            Next

            ' Terms are joined with AND.
            If saWhereParams.Count > 0 Then
                strSelect &= " WHERE " & Join(saWhereParams.ToArray(), " AND ")
            End If

            ' Enlisted in the caller's transaction.
            Using scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdapter As SqlDataAdapter = New SqlDataAdapter(scCommand)


                    dsRecords = New DataSet

                    ' Matching rows in "xUsers".
                    daDataAdapter.Fill(dsRecords, "xUsers")

                End Using

            End Using


        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            Dim strMessage As String = "clsxUsers.GetRecord: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

        Return dsRecords

    End Function

#End Region

    #Region "clsxUsers Misc Data Methods"

    '*************************************************************************************************************
    '	Name:		[xUsers] table Delete method
    '	Purpose:	Deletes record(s) in the [xUsers] table
    '	Inputs:		All fields that make up the table's unique index(es)
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Delete(ByVal lngUserID As Long)

        ' Any failure below, including a failed open, is wrapped under the Delete name.
        Try

            Dim strDelete As String

            ' Only rows whose UserID equals the argument are removed. An unknown UserID deletes
            ' nothing and raises no error, because the affected-row count is not checked.
            strDelete = "DELETE FROM [xUsers] WHERE [UserID] = @UserID"

            ' A private connection, so the delete commits immediately with no caller transaction.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strDelete, scConnection)
                    ' The Long key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    ' The returned row count is ignored.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors such as a reference from another table blocking the delete arrive here
            ' wrapped.
            Dim strMessage As String = "clsxUsers.Delete: Error deleting data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table Delete method
    '	Purpose:	Deletes record(s) in the [xUsers] table
    '	Inputs:		All fields that make up the table's unique index(es)
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngUserID As Long)

        Try

            Dim strDelete As String

            ' The same statement as the self-contained Delete, run on the caller's connection.
            strDelete = "DELETE FROM [xUsers] WHERE [UserID] = @UserID"


            ' The caller's connection must already be open, because ExecuteNonQuery, unlike Fill,
            ' does not open it.
            Using scCommand As SqlCommand = New SqlCommand(strDelete, scConnection)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                ' The delete takes effect immediately; no transaction is attached.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' The caller's connection stays open after a failure.
            Dim strMessage As String = "clsxUsers.Delete: Error deleting data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table Delete method
    '	Purpose:	Deletes record(s) in the [xUsers] table
    '	Inputs:		All fields that make up the table's unique index(es)
    '	Returns:	
    '*************************************************************************************************************
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngUserID As Long)

        Try

            Dim strDelete As String

            ' A delete that stays inside the caller's transaction.
            strDelete = "DELETE FROM [xUsers] WHERE [UserID] = @UserID"


            ' Enlisted in stTransaction, so a rollback restores the row.
            Using scCommand As SqlCommand = New SqlCommand(strDelete, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                ' The row count is discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Wrapping does not roll back; the caller does that.
            Dim strMessage As String = "clsxUsers.Delete: Error deleting data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Sub

    '*************************************************************************************************************
    '	Name:		[xUsers] table LookupDataRowFromTable 
    '	Purpose:	Filters a table based on the parameters specified
    '	Inputs:		The table that you want to filter, and the params
    '	Returns:	A DataRow with the values found, or null
    '*************************************************************************************************************
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Holds DataTable.Select filter terms, which use DataColumn expression syntax rather than
        ' SQL, so values are written in as literals.
        Dim saWhereParams As New List(Of String)
        Try
            ' Works on rows already in memory; the database is not queried.
            For Each spCurrent As SqlParameter In aspParams
                ' The '@' is required even though no SQL placeholder is used, because Substring(1)
                ' then removes it to get the column name.
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Strings are quoted with single quotes and any embedded quote is doubled, so
                ' @UserName = "O'Neil" becomes "UserName = 'O''Neil'".
                If TypeOf spCurrent.Value Is String Then
                    ' Substring(1) drops exactly the first character; the column name is written
                    ' unbracketed into the filter.
                    saWhereParams.Add(spCurrent.ParameterName.Substring(1) & " = '" & CStr(spCurrent.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spCurrent.Value Is Boolean Then
                    ' VB turns the Boolean into the text "True" or "False", giving "UserIsActive =
                    ' 'True'", which the filter engine compares against the Boolean column.
                    saWhereParams.Add(spCurrent.ParameterName.Substring(1) & " = '" & CBool(spCurrent.Value) & "'")
                ElseIf TypeOf spCurrent.Value Is Date Then
                    ' Dates go between # marks and are formatted with the invariant culture's
                    ' general pattern (MM/dd/yyyy HH:mm:ss), which the filter parser reads as
                    ' invariant.
                    saWhereParams.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spCurrent.ParameterName.Substring(1) & " = #{0}#", spCurrent.Value))
                ElseIf IsNumeric(spCurrent.Value) Then
                    ' Numbers are formatted with the invariant number format so a decimal point is
                    ' always '.', e.g. a Long 3 gives "PrivilegeID = 3". Boolean and Date are
                    ' tested earlier so they get their own literal forms.
                    saWhereParams.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spCurrent.ParameterName.Substring(1) & " = {0}", spCurrent.Value))
                Else
                    ' Any other type, including DBNull, is refused with its type name and field in
                    ' the message.
                    Throw New ApplicationException("Cannot select by data type '" & (spCurrent.Value.GetType().ToString()) & "' on field [" & spCurrent.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Terms are joined with AND; an empty aspParams gives an empty filter, which Select
            ' treats as "all rows".
            Dim drResults As DataRow() = dtTable.Select(Join(saWhereParams.ToArray(), " AND "))

            ' No match returns Nothing rather than raising.
            If drResults Is Nothing OrElse drResults.Length = 0 Then
                Return Nothing
            End If

            ' The first row in Select's result order, which is the row returned.
            Return drResults(0)

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors in filter parsing, such as a column name not in dtTable, are wrapped here.
            Dim strMessage As String = "clsxUsers.LookupDataRowFromTable: Error filtering data in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Function

    '*************************************************************************************************************
    '	Name:		[xUsers] table LookupDataTableFromTable 
    '	Purpose:	Filters a table based on the parameters specified
    '	Inputs:		The table that you want to filter, and the params
    '	Returns:	A DataTable of the values found, or empty DataTable if nothing found
    '*************************************************************************************************************
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Filter terms in DataTable expression syntax, built the same way as in
        ' LookupDataRowFromTable.
        Dim saWhereParams As New List(Of String)
        Try

            ' Clone copies the columns and constraints but no rows, so the result starts empty
            ' with the source schema.
            Dim dtResult As DataTable = dtTable.Clone()

            ' One literal comparison per parameter.
            For Each spCurrent As SqlParameter In aspParams
                If Not spCurrent.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurrent.ParameterName)
                End If

                ' Strings are quoted, with embedded quotes doubled.
                If TypeOf spCurrent.Value Is String Then
                    ' The column is the name after the first character, which must be '@'.
                    saWhereParams.Add(spCurrent.ParameterName.Substring(1) & " = '" & CStr(spCurrent.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spCurrent.Value Is Boolean Then
                    ' Booleans become 'True' or 'False'.
                    saWhereParams.Add(spCurrent.ParameterName.Substring(1) & " = '" & CBool(spCurrent.Value) & "'")
                ElseIf TypeOf spCurrent.Value Is Date Then
                    ' Dates use invariant #...# literals.
                    saWhereParams.Add(String.Format(CultureInfo.InvariantCulture.DateTimeFormat, spCurrent.ParameterName.Substring(1) & " = #{0}#", spCurrent.Value))
                ElseIf IsNumeric(spCurrent.Value) Then
                    ' Numbers use invariant formatting.
                    saWhereParams.Add(String.Format(CultureInfo.InvariantCulture.NumberFormat, spCurrent.ParameterName.Substring(1) & " = {0}", spCurrent.Value))
                Else
                    ' Unsupported value types, DBNull included, stop the lookup.
                    Throw New ApplicationException("Cannot select by data type '" & (spCurrent.Value.GetType().ToString()) & "' on field [" & spCurrent.ParameterName.Substring(1) & "]")
                End If
            Next

            ' The filtered rows come from the source table and stay attached to it.
            Dim drResults As DataRow() = dtTable.Select(Join(saWhereParams.ToArray(), " AND "))

            ' Every row Select returned is then copied.
            If drResults IsNot Nothing Then
                For Each drCurrent As DataRow In drResults
                    ' ImportRow copies the values and row state into dtResult, so changing the
                    ' result does not change the source table.
                    dtResult.ImportRow(drCurrent)
                Next
            End If

            ' An empty table with the source schema when nothing matches.
            Return dtResult

        Catch ex As ThreadAbortException
            Throw
        Catch ex As Exception
            ' Filter or import errors are wrapped under this method's name.
            Dim strMessage As String = "clsxUsers.LookupDataTableFromTable: Error filtering data in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Function

#End Region

    #Region "clsxUsers Custom Methods"

    ''' <summary>
    ''' Returns the UserName for a UserID using the caller's connection, which must be open because
    ''' ExecuteReader does not open it. There is no Try here, so a SqlException reaches the caller
    ''' unwrapped.
    ''' </summary>
    Friend Shared Function GetName(ByVal SQLConnection As SqlConnection, ByVal lngUserID As Long) As String
        Dim strQuery As String
        ' The result when no row has this UserID.
        Dim strName As String = ""

        ' Selects only UserName for the key.
        strQuery = "SELECT UserName FROM xUsers WHERE UserID = @UserID"

        ' Runs on the caller's connection with no transaction, so it cannot be used on a
        ' connection with a pending transaction.
        Using scCommand As SqlCommand = New SqlCommand(strQuery, SQLConnection)
            ' The Long key is bound as BigInt.
            scCommand.Parameters.AddWithValue("@UserID", lngUserID)

            ' The reader occupies the connection until it is closed, so no other command can run
            ' on this connection in the meantime.
            Using drRead As SqlDataReader = scCommand.ExecuteReader()

                ' Each row read overwrites strName, so if several rows share the UserID the last
                ' one wins.
                While drRead.Read()
                    ' The column value is converted to String on assignment.
                    strName = drRead(0)
                End While

                ' Closing releases the caller's connection for its next command.
                drRead.Close()
            End Using
        End Using

        ' The name found, or an empty string.
        Return strName
    End Function

    ''' <summary>
    ''' Same lookup on a private connection that opens and closes within the call; errors propagate
    ''' unwrapped.
    ''' </summary>
    Friend Shared Function GetName(ByVal lngUserID As Long) As String
        Dim strQuery As String
        ' Returned as-is when the UserID is not found.
        Dim strName As String = ""

        ' Selects only UserName.
        strQuery = "SELECT UserName FROM xUsers WHERE UserID = @UserID"

        ' Created from the application's connection string and disposed at the end.
        Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            scConnection.Open()

            ' The command uses the private connection.
            Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                ' The reader is closed before the connection.
                Using drRead As SqlDataReader = scCommand.ExecuteReader()

                    ' The last row read decides the value.
                    While drRead.Read()
                        strName = drRead(0)
                    End While

                    drRead.Close()
                End Using
            End Using

            ' Closed explicitly before disposal.
            scConnection.Close()
        End Using

        ' The name, or an empty string.
        Return strName
    End Function

    '*************************************************************************************************************
    '	Name:		User Dataset Logon
    '	Purpose:	Returns the user and privilege data matching the user name and password
    '	Inputs:		xUsers - UserName, xUSers - Password
    '	Returns:	Dataset from DB
    '*************************************************************************************************************
    Friend Shared Function GetDatasetLogon(ByVal strUserName As String, ByVal strPassword As String) As DataSet
        ' Fill puts the query text into a table called "xUsers" holding the joined columns.
        Dim strQuery As String
        Dim dsReturn As New DataSet
        Dim daData As SqlDataAdapter

        ' Joins each user to its privilege row and keeps only the exact UserName and UserPassword
        ' pair. The INNER JOIN drops a user whose PrivilegeID has no xPrivileges row, even when
        ' name and password match. UserIsActive is returned, not filtered, so an inactive user
        ' still produces a row.
        strQuery = "SELECT xUsers.UserID, xPrivileges.PrivilegeLevel, " & _
                "xPrivileges.PrivilegeDescription, xUsers.UserIsActive, xUsers.UserName, " & _
                "xUsers.UserPassword FROM xUsers INNER JOIN xPrivileges ON " & _
                "xUsers.PrivilegeID = xPrivileges.PrivilegeID WHERE " & _
                "(xUsers.UserName = @UserName) AND (xUsers.UserPassword = @UserPassword)"

        ' The connection is released when the Using ends.
        Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            ' The command is built before Open; it only needs an open connection when it executes.
            Dim scCommand As New SqlCommand(strQuery, scConnection)
            scConnection.Open()

            With scCommand
                ' Both values are sent as parameters, so their text is compared, never executed.
                .Parameters.AddWithValue("@UserName", strUserName)
                .Parameters.AddWithValue("@UserPassword", strPassword)
            End With

            daData = New SqlDataAdapter(scCommand)
            ' The result table has UserID, PrivilegeLevel, PrivilegeDescription, UserIsActive,
            ' UserName and UserPassword, in that order. An empty table means no matching pair. No
            ' Try here, so SqlException reaches the caller directly.
            daData.Fill(dsReturn, "xUsers")

            scConnection.Close()
        End Using

        ' Never Nothing; the caller checks the row count of Tables("xUsers").
        Return dsReturn
    End Function

    ''' <summary>
    ''' Finds user and privilege data by the DomainUser column that AddDomainUser writes, with no
    ''' password involved.
    ''' </summary>
    Friend Shared Function GetDatasetLogon(ByVal strDomainUser As String) As DataSet
        Dim strQuery As String
        Dim dsReturn As New DataSet
        Dim daData As SqlDataAdapter

        ' The same join and columns as the name-and-password logon, filtered on DomainUser
        ' instead.
        strQuery = "SELECT xUsers.UserID, xPrivileges.PrivilegeLevel, " & _
                "xPrivileges.PrivilegeDescription, xUsers.UserIsActive, xUsers.UserName, " & _
                "xUsers.UserPassword FROM xUsers INNER JOIN xPrivileges ON " & _
                "xUsers.PrivilegeID = xPrivileges.PrivilegeID WHERE " & _
                "(xUsers.DomainUser = @DomainUser)"

        ' Private connection, disposed at the end.
        Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim scCommand As New SqlCommand(strQuery, scConnection)
            scConnection.Open()

            ' The domain name is bound as a parameter.
            scCommand.Parameters.AddWithValue("@DomainUser", strDomainUser)

            daData = New SqlDataAdapter(scCommand)
            ' Every user with this DomainUser and a matching privilege row lands in "xUsers".
            daData.Fill(dsReturn, "xUsers")

            scConnection.Close()
        End Using

        ' An empty table means no user has this DomainUser or the user's privilege row is missing.
        Return dsReturn
    End Function

    ''' <summary>
    ''' Looks up the UserID for a UserName on a private connection; 0 means not found.
    ''' </summary>
    Friend Shared Function GetID(ByVal strName As String) As Long
        Dim strQuery As String
        Dim dReader As SqlDataReader
        ' Stays 0 when no row matches.
        Dim lngUserID As Long = 0

        Try

            ' An exact match on UserName under the column's collation.
            strQuery = "SELECT UserID FROM xUsers WHERE UserName = @Name"

            ' Opened and disposed within this call.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                ' The command uses the private connection.
                Using cmCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                    cmCommand.Parameters.AddWithValue("@Name", strName)
                    ' The reader is closed explicitly below.
                    dReader = cmCommand.ExecuteReader()

                    ' If several users share the name, the last one read wins.
                    While dReader.Read()
                        ' CLng converts the column value to Long.
                        lngUserID = CLng(dReader(0))
                    End While

                    dReader.Close()
                End Using

                scConnection.Close()
            End Using

        Catch ex As Exception
            ' All exceptions, ThreadAbortException included, are wrapped here; there is no
            ' separate pass-through clause.
            Throw New ApplicationException("clsxUsers.GetID: Error retrieving data from table ""xUsers"": " & ex.Message, ex)

        End Try

        ' The found UserID, or 0.
        Return lngUserID
    End Function

    ''' <summary>
    ''' Same name-to-UserID lookup on the caller's connection, which must already be open for
    ''' ExecuteReader.
    ''' </summary>
    Friend Shared Function GetID(ByVal SqlConnection As SqlConnection, ByVal strName As String) As Long
        Dim strQuery As String
        Dim dReader As SqlDataReader
        ' 0 when no user has this name.
        Dim lngUserID As Long = 0

        Try

            strQuery = "SELECT UserID FROM xUsers WHERE UserName = @Name"

            ' No transaction is attached.
            Using cmCommand As SqlCommand = New SqlCommand(strQuery, SqlConnection)
                cmCommand.Parameters.AddWithValue("@Name", strName)
                ' The reader holds the connection until it is closed.
                dReader = cmCommand.ExecuteReader()

                ' The last matching row's UserID is kept.
                While dReader.Read()
                    lngUserID = CLng(dReader(0))
                End While

                dReader.Close()
            End Using

        Catch ex As Exception
            ' If ExecuteReader failed, dReader is Nothing and the check skips it. If reading
            ' failed after it opened, it is closed here so the caller's connection is free again.
            If dReader IsNot Nothing AndAlso Not dReader.IsClosed Then dReader.Close()
            ' Wrapped with the GetID name.
            Throw New ApplicationException("clsxUsers.GetID: Error retrieving data from table ""xUsers"": " & ex.Message, ex)

        End Try

        ' The UserID or 0.
        Return lngUserID
    End Function

    ''' <summary>
    ''' Returns True when any row with this UserID exists on the caller's open connection. It checks
    ''' existence only; UserIsActive is not read.
    ''' </summary>
    Friend Shared Function CheckID(ByVal SqlConnection As SqlConnection, ByVal lngUserID As Long) As Boolean
        Dim strQuery As String
        Dim dReader As SqlDataReader
        ' False unless a row is read.
        Dim bolEnabled As Boolean = False

        Try
            ' Selects only the key for the lookup.
            strQuery = "SELECT UserID FROM xUsers WHERE UserID = @UserID"

            ' No transaction is attached to the command.
            Using cmCommand As SqlCommand = New SqlCommand(strQuery, SqlConnection)
                cmCommand.Parameters.AddWithValue("@UserID", lngUserID)
                ' Uses the caller's connection, which must be open.
                dReader = cmCommand.ExecuteReader()

                ' Any row sets the result; the loop just drains the reader.
                While dReader.Read()
                    bolEnabled = True
                End While

                dReader.Close()
            End Using

        Catch ex As Exception
            ' All failures are wrapped under CheckID.
            Throw New ApplicationException("clsxUsers.CheckID: Error retrieving data from table ""xUsers"": " & ex.Message, ex)

        End Try

        ' True if the UserID exists.
        Return bolEnabled
    End Function

    ''' <summary>
    ''' Searches users by partial name, partial privilege description and exact active flag, joined
    ''' to xPrivileges, sorted by UserName.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal strName As String, ByVal strPrivilege As String, _
     ByVal blnIsActive As Boolean) As DataSet

        Dim strQuery As String
        Dim dsReturn As New DataSet
        Dim daData As SqlDataAdapter

        ' Both text filters are substring matches and the active flag is exact; the INNER JOIN
        ' leaves out users without a privilege row.
        strQuery = "SELECT xUsers.UserID, xUsers.UserName, xUsers.UserPassword, " & _
                "xPrivileges.PrivilegeDescription, xPrivileges.PrivilegeID, xUsers.UserIsActive " & _
                "FROM xUsers INNER JOIN xPrivileges ON xUsers.PrivilegeID = xPrivileges.PrivilegeID " & _
                "WHERE (xUsers.UserName LIKE @UserName) AND " & _
                "(xPrivileges.PrivilegeDescription LIKE @PrivilegeDescription) AND " & _
                "(xUsers.UserIsActive = @UserIsActive) ORDER BY xUsers.UserName"

        ' Private connection for the query.
        Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            ' The command is built first; it runs after Open.
            Dim scCommand As New SqlCommand(strQuery, scConnection)
            scConnection.Open()

            With scCommand
                ' AddWithValue binds strName, then Value is replaced with "%" + strName + "%", so
                ' "adm" becomes "%adm%" and matches any name containing it. An empty strName gives
                ' "%%", which matches every non-NULL name; % and _ typed by the user keep their
                ' LIKE meaning.
                .Parameters.AddWithValue("@UserName", strName).Value = "%" + strName + "%"
                ' The privilege text is wrapped the same way, so "" matches any privilege
                ' description.
                .Parameters.AddWithValue("@PrivilegeDescription", strPrivilege).Value = "%" + strPrivilege + "%"
                ' The active flag stays an exact equality; to list both active and inactive users
                ' the method must be called once for each flag value.
                .Parameters.AddWithValue("@UserIsActive", blnIsActive).Value = blnIsActive
            End With

            daData = New SqlDataAdapter(scCommand)
            ' Rows go into the "xUsers" table, already ordered by UserName.
            daData.Fill(dsReturn, "xUsers")

            ' Closed explicitly; the Using also disposes the connection.
            scConnection.Close()
        End Using

        ' A DataSet with one "xUsers" table, which may be empty.
        Return dsReturn
    End Function

    ''' <summary>
    ''' Sets the DomainUser column for one user on a private connection;
    ''' GetDatasetLogon(strDomainUser) and GetDomainUser read that column.
    ''' </summary>
    Friend Shared Sub AddDomainUser(ByVal lngUserID As Long, ByVal strDomainUser As String)
        Try

            Dim queryString As String

            ' Only DomainUser changes. An unknown UserID updates nothing, without error.
            queryString = "UPDATE [xUsers] SET [DomainUser] = @DomainUser " & _
                "WHERE [UserID] = @UserID"

            ' A private connection, so the change commits at once.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(queryString, scConnection)
                    ' The key is bound as BigInt.
                    scCommand.Parameters.Add("@UserID", SqlDbType.BigInt).Value = lngUserID
                    ' DomainUser is sent as NVarChar.
                    scCommand.Parameters.Add("@DomainUser", SqlDbType.NVarChar).Value = strDomainUser

                    ' The affected-row count is not checked.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using
        Catch ex As Exception
            ' Failures are wrapped with a message that begins "clsxUsers.Update".
            Dim strMessage As String = "clsxUsers.Update: Error updating record in table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the DomainUser value for a UserID on a private connection. The function name itself
    ''' holds the result.
    ''' </summary>
    Friend Shared Function GetDomainUser(ByVal lngUserID As Long) As String
        Try

            Dim strQuery As String

            ' Selects only the DomainUser column.
            strQuery = "SELECT [DomainUser] FROM [xUsers] WHERE [UserID] = @UserID"

            ' Opened and disposed within the call.
            Using scConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                Using scCommand As SqlCommand = New SqlCommand(strQuery, scConnection)
                    ' The Long key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@UserID", lngUserID)

                    ' The reader is closed before the connection.
                    Using drRead As SqlDataReader = scCommand.ExecuteReader()
                        While drRead.Read
                            ' A NULL column is skipped, so when no row matches or the value is
                            ' NULL nothing is assigned and the function returns Nothing.
                            If Not drRead.IsDBNull(0) Then GetDomainUser = CStr(drRead(0))
                        End While
                        ' Closed explicitly inside the Using.
                        drRead.Close()
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch ex As Exception
            ' Failures are wrapped under a GetDataSet-labelled message.
            Dim strMessage As String = "clsxUsers.GetDataSet: Error retrieving data from table ""xUsers"": " & ex.Message
            Throw New ApplicationException(strMessage, ex)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds a caller's sort text from the five known columns for all Sort methods. It has no
    ''' Try, so its ApplicationException is caught and wrapped by the caller's general handler. A
    ''' Nothing argument fails on Split.
    ''' </summary>
    Private Shared Function GetOrderByClause(ByVal strOrderBy As String) As String
        ' The only column names allowed in ORDER BY. A match returns the canonical spelling here,
        ' whatever case the caller used.
        Dim astrColumns() As String = {"UserID", "UserName", "UserPassword", "UserIsActive", "PrivilegeID"}
        ' Collects one "[Column] DIRECTION" term per comma-separated input term.
        Dim saTerms As New List(Of String)

        ' Each comma-separated piece is one sort term; a trailing comma leaves an empty term,
        ' which fails the column check below.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splits on spaces and tabs, dropping empty entries, so "  UserName   DESC " gives two
            ' parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' The first word is the column; an empty term gives "", which matches nothing and is
            ' rejected.
            Dim strName As String = If(astrParts.Length > 0, astrParts(0), "")
            ' The last dot marks a possible table prefix.
            Dim intDot As Integer = strName.LastIndexOf("."c)

            ' Only an "xUsers" or "[xUsers]" prefix, compared case-insensitively, is removed.
            ' "dbo.xUsers.UserID" keeps its prefix, because the text before the last dot is
            ' "dbo.xUsers", and is then rejected.
            If intDot >= 0 AndAlso String.Equals(strName.Substring(0, intDot).Trim("["c, "]"c), "xUsers", StringComparison.OrdinalIgnoreCase) Then
                ' For "[xUsers].[UserID]" this leaves "[UserID]".
                strName = strName.Substring(intDot + 1)
            End If

            ' Removes any brackets, so "[UserID]" and "UserID" match alike.
            Dim strColumnName As String = strName.Trim("["c, "]"c)
            ' Array.Find returns the canonical name or Nothing; "username" yields "UserName".
            Dim strColumn As String = Array.Find(astrColumns, Function(s As String) String.Equals(s, strColumnName, StringComparison.OrdinalIgnoreCase))
            ' A missing direction defaults to ASC, and a given one is uppercased, so "desc"
            ' becomes "DESC".
            Dim strDirection As String = If(astrParts.Length = 2, astrParts(1).ToUpperInvariant(), "ASC")

            ' Rejects an unknown column, more than two words, or a direction other than ASC or
            ' DESC, reporting the caller's whole input.
            If strColumn Is Nothing OrElse astrParts.Length > 2 OrElse (strDirection <> "ASC" AndAlso strDirection <> "DESC") Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Brackets and canonical casing are written out, so "username desc" becomes
            ' "[UserName] DESC".
            saTerms.Add("[" & strColumn & "] " & strDirection)
        Next

        ' For example "UserName desc, [xUsers].[UserID]" returns "[UserName] DESC, [UserID] ASC".
        Return String.Join(", ", saTerms.ToArray())
    End Function

#End Region

#End Region

End Class
