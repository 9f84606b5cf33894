' Writes new rows into the xContacts table through parameterized INSERT statements, using six
' Insert overloads that differ along two axes. The first axis is who supplies the connection: it
' is opened here from the application connection string, passed in by the caller, or passed in
' together with a transaction. The second is whether the database generates ContactID and the
' method reads it back through @@Identity, or the caller supplies ContactID and nothing is
' returned. Each overload builds one SqlCommand and binds the nineteen data columns, plus
' ContactID where given, as typed parameters. Missing picture, GUID and IsJob values become
' DBNull, the statement runs, and any failure other than a thread abort is wrapped in an
' ApplicationException. Overloads that take a connection leave opening, closing, committing and
' rolling back to the caller. Only the overload that opens its own connection and takes an
' explicit ID switches IDENTITY_INSERT on and off around its insert.
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsxContacts

#Region "INSERT"
    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' It then retrieves the last inserted ID from the database.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal strContactCode As String, _
                                  ByVal strContactPosition As String, _
                                  ByVal strContactFirstName As String, _
                                  ByVal strContactLastName As String, _
                                  ByVal strContactInitials As String, _
                                  ByVal strContactPhone1 As String, _
                                  ByVal strContactPhone2 As String, _
                                  ByVal strContactMobile As String, _
                                  ByVal strContactFax As String, _
                                  ByVal strContactEmail As String, _
                                  ByVal strContactNote As String, _
                                  ByVal blnContactIsActive As Boolean, _
                                  ByVal lngSalutationID As Long, _
                                  ByVal lngCompanyID As Long, _
                                  ByVal lngDepartmentID As Long, _
                                  ByVal abytContactPicture() As Byte, _
                                  ByVal blnContactIsEmployee As Boolean, _
                                  ByVal guidContactGUID As Guid?, _
                                  ByVal blnContactIsJob As Boolean?) As Long
        ' Every step below sits in one Try, so any failure, from opening the connection to reading
        ' back the new ID, leaves through the same two handlers at the end of the method.
        Try
            ' The column list and the VALUES list match by position, while the parameters below
            ' bind by name. Adding a column therefore means editing both lists here and adding one
            ' Parameters.Add call. ContactID is left out, so the table's identity supplies it and
            ' the @@Identity query further down reads it back.
            Dim strSQL As String = "INSERT INTO [xContacts] ([ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob)"
            ' This connection belongs to this call alone and is built from the application-wide
            ' connection string held in ApplicationVariables. The Using disposes it even when a
            ' later step throws.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened before either command runs, because ExecuteNonQuery and
                ' ExecuteScalar need an open connection and both commands must share this one
                ' session.
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The eleven text columns are bound as NVarChar with no length, so SqlClient
                    ' sizes each parameter from its value. Unlike the picture, GUID and IsJob
                    ' values further down, these strings have no Nothing-to-DBNull mapping and are
                    ' passed as they stand.
                    scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                    scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                    scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                    scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                    scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                    scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                    scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                    scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                    scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                    scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                    scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                    ' IsActive and IsEmployee are plain Boolean parameters, so they always send 0
                    ' or 1 and can never write NULL.
                    scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                    ' The three ID columns are plain Long values with no null mapping, so a caller
                    ' that passes 0 writes 0 to the column, not NULL.
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                    ' A Nothing array is written as SQL NULL. An array that is not Nothing but is
                    ' empty, such as New Byte() {}, takes the Else branch and is sent as a
                    ' zero-length value instead.
                    If abytContactPicture Is Nothing Then
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                    End If
                    scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                    ' A Guid? with no value is written as NULL. A Guid? that has a value is boxed
                    ' as its Guid and sent as uniqueidentifier.
                    If guidContactGUID Is Nothing Then
                        scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                    End If
                    ' IsJob has three states: Nothing writes NULL, False writes 0 and True writes
                    ' 1.
                    If blnContactIsJob Is Nothing Then
                        scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                    End If
                    ' The affected-row count is not checked. A constraint or conversion error
                    ' raised by the server arrives as an exception and is handled by the catch
                    ' blocks below.
                    scCommand.ExecuteNonQuery()
                End Using

                ' @@Identity reports the last identity value produced in this connection's
                ' session. That is why it is read with a second command on the same connection
                ' right after the insert; a freshly opened connection would not report the new
                ' row's value.
                Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                    ' SQL Server returns @@Identity as a numeric value, which ExecuteScalar hands
                    ' back as a Decimal, and CLng turns that into the Long result. For example, a
                    ' row numbered 1042 comes back as 1042D and is returned as 1042. If the
                    ' session had produced no identity value, the result is DBNull, CLng throws,
                    ' and the general handler wraps that error.
                    Insert = CLng(cmdIdentity.ExecuteScalar)
                End Using

                ' This line is reached only on success. When an exception occurs, control jumps to
                ' the handlers, and the Using block still releases the connection.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so the general handler below never turns it
            ' into an ApplicationException.
            Throw

        Catch ex As Exception
            ' Every other failure is wrapped with the method and table name placed before the
            ' original message. The original exception is kept as InnerException, so its stack and
            ' any SQL error details are still available to the caller.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal lngContactID As Long, _
                             ByVal strContactCode As String, _
                             ByVal strContactPosition As String, _
                             ByVal strContactFirstName As String, _
                             ByVal strContactLastName As String, _
                             ByVal strContactInitials As String, _
                             ByVal strContactPhone1 As String, _
                             ByVal strContactPhone2 As String, _
                             ByVal strContactMobile As String, _
                             ByVal strContactFax As String, _
                             ByVal strContactEmail As String, _
                             ByVal strContactNote As String, _
                             ByVal blnContactIsActive As Boolean, _
                             ByVal lngSalutationID As Long, _
                             ByVal lngCompanyID As Long, _
                             ByVal lngDepartmentID As Long, _
                             ByVal abytContactPicture() As Byte, _
                             ByVal blnContactIsEmployee As Boolean, _
                             ByVal guidContactGUID As Guid?, _
                             ByVal blnContactIsJob As Boolean?)
        ' This overload does the same binding work as the one above, but the caller chooses
        ' ContactID. Nothing is read back, so there is no return value.
        Try
            ' All three statements run as one batch on one command. IDENTITY_INSERT ON therefore
            ' applies to the same session as the INSERT that lists ContactID, and OFF is issued in
            ' the same round trip immediately afterwards.
            Dim strSQL As String = "SET IDENTITY_INSERT [xContacts] ON; INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob); SET IDENTITY_INSERT [xContacts] OFF"
            ' Because the batch runs on a connection opened here, the IDENTITY_INSERT setting it
            ' changes belongs to this call's own session and not to any connection held by the
            ' caller.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' ContactID is sent explicitly. The statement turns IDENTITY_INSERT on for
                    ' xContacts around the insert, on the connection opened here.
                    scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                    ' The remaining bindings mirror the first overload parameter for parameter. A
                    ' change to any column's type or null handling has to be repeated in all six
                    ' overloads to keep them consistent.
                    scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                    scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                    scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                    scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                    scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                    scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                    scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                    scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                    scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                    scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                    scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                    scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                    scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                    scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                    ' The same Nothing-to-NULL rule as in the first overload applies here: only a
                    ' Nothing array becomes NULL, and an empty array is stored as zero-length.
                    If abytContactPicture Is Nothing Then
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                    End If
                    scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                    If guidContactGUID Is Nothing Then
                        scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                    End If
                    ' IsJob keeps its three-state mapping here too, so a caller copying an
                    ' existing row can pass the stored value through without changing it.
                    If blnContactIsJob Is Nothing Then
                        scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                    End If
                    ' One call executes the whole batch. If the INSERT is rejected, for example by
                    ' a constraint on the explicit ContactID, the server error reaches the general
                    ' handler below.
                    scCommand.ExecuteNonQuery()
                End Using

                ' No identity query follows, because the caller already holds the ID it passed in.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in the first overload.
            Throw

        Catch ex As Exception
            ' This message is the same text used by every overload, so it names the table but not
            ' which overload failed.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' It then retrieves the last inserted ID from the database.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
                                            ByVal strContactCode As String, _
                                            ByVal strContactPosition As String, _
                                            ByVal strContactFirstName As String, _
                                            ByVal strContactLastName As String, _
                                            ByVal strContactInitials As String, _
                                            ByVal strContactPhone1 As String, _
                                            ByVal strContactPhone2 As String, _
                                            ByVal strContactMobile As String, _
                                            ByVal strContactFax As String, _
                                            ByVal strContactEmail As String, _
                                            ByVal strContactNote As String, _
                                            ByVal blnContactIsActive As Boolean, _
                                            ByVal lngSalutationID As Long, _
                                            ByVal lngCompanyID As Long, _
                                            ByVal lngDepartmentID As Long, _
                                            ByVal abytContactPicture() As Byte, _
                                            ByVal blnContactIsEmployee As Boolean, _
                                            ByVal guidContactGUID As Guid?, _
                                            ByVal blnContactIsJob As Boolean?) As Long
        ' This overload works like the first one, but on the caller's connection. It neither opens
        ' nor closes that connection, so the caller must pass a connection that is already open
        ' and remains responsible for it afterwards.
        Try
            ' The SQL is the same as in the first overload. ContactID is omitted, so no
            ' IDENTITY_INSERT setting is involved.
            Dim strSQL As String = "INSERT INTO [xContacts] ([ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob)"
            ' No transaction is attached to this command. SqlClient rejects such a command on a
            ' connection that has a pending local transaction, so callers holding a transaction
            ' use the overloads further down instead.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' A Nothing picture becomes NULL, and an empty array is stored as a zero-length
                ' value.
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                If guidContactGUID Is Nothing Then
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                End If
                If blnContactIsJob Is Nothing Then
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                End If
                ' The insert and the identity read below run back to back on the same caller
                ' connection, with nothing run between them inside this method.
                scCommand.ExecuteNonQuery()
            End Using

            ' Reading @@Identity on the caller's connection ties the returned value to this
            ' session's insert. A separate connection would report a different session's value.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection)
                ' The Long result is returned and the caller's connection is left open. There is
                ' no Close here, unlike the self-connecting overloads.
                Insert = CLng(cmdIdentity.ExecuteScalar)
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception
            ' The wrapped message matches the other overloads, and the inner exception keeps the
            ' server's own error.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, _
                             ByVal lngContactID As Long, _
                             ByVal strContactCode As String, _
                             ByVal strContactPosition As String, _
                             ByVal strContactFirstName As String, _
                             ByVal strContactLastName As String, _
                             ByVal strContactInitials As String, _
                             ByVal strContactPhone1 As String, _
                             ByVal strContactPhone2 As String, _
                             ByVal strContactMobile As String, _
                             ByVal strContactFax As String, _
                             ByVal strContactEmail As String, _
                             ByVal strContactNote As String, _
                             ByVal blnContactIsActive As Boolean, _
                             ByVal lngSalutationID As Long, _
                             ByVal lngCompanyID As Long, _
                             ByVal lngDepartmentID As Long, _
                             ByVal abytContactPicture() As Byte, _
                             ByVal blnContactIsEmployee As Boolean, _
                             ByVal guidContactGUID As Guid?, _
                             ByVal blnContactIsJob As Boolean?)
        ' This variant takes a caller connection and an explicit ID. The connection must already
        ' be open, it is not closed here, and nothing is returned.
        Try
            ' Unlike the self-connecting explicit-ID overload, this statement contains no SET
            ' IDENTITY_INSERT. ContactID is sent exactly as given, and the outcome follows
            ' whatever identity-insert setting is in effect on the caller's session.
            Dim strSQL As String = "INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob)"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' ContactID is bound as BigInt, the same type used for the three other ID columns.
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' The picture, GUID and IsJob values use the same Nothing-to-NULL mapping as every
                ' other overload.
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                If guidContactGUID Is Nothing Then
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                End If
                If blnContactIsJob Is Nothing Then
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                End If
                ' Only one command runs, with no identity read afterwards, so the caller's
                ' connection sees exactly one statement from this method.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception
            ' Every other error is wrapped together with the original exception.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' It then retrieves the last inserted ID from the database.
    ''' </summary>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal strContactCode As String, _
                                            ByVal strContactPosition As String, _
                                            ByVal strContactFirstName As String, _
                                            ByVal strContactLastName As String, _
                                            ByVal strContactInitials As String, _
                                            ByVal strContactPhone1 As String, _
                                            ByVal strContactPhone2 As String, _
                                            ByVal strContactMobile As String, _
                                            ByVal strContactFax As String, _
                                            ByVal strContactEmail As String, _
                                            ByVal strContactNote As String, _
                                            ByVal blnContactIsActive As Boolean, _
                                            ByVal lngSalutationID As Long, _
                                            ByVal lngCompanyID As Long, _
                                            ByVal lngDepartmentID As Long, _
                                            ByVal abytContactPicture() As Byte, _
                                            ByVal blnContactIsEmployee As Boolean, _
                                            ByVal guidContactGUID As Guid?, _
                                            ByVal blnContactIsJob As Boolean?) As Long
        ' This overload works like the caller-connection, generated-ID version, but both the
        ' insert and the identity read are enlisted in stTransaction. The new row and the ID read
        ' back are therefore part of the caller's transaction.
        Try
            Dim strSQL As String = "INSERT INTO [xContacts] ([ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob)"
            ' Passing the transaction is required when the connection has a pending local
            ' transaction. The caller decides when to commit or roll back; this method does
            ' neither, even when the insert fails.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' Null mapping for the picture, GUID and IsJob is unchanged from the
                ' non-transactional overloads.
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                If guidContactGUID Is Nothing Then
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                End If
                If blnContactIsJob Is Nothing Then
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                End If
                ' A failure here leaves the transaction open and uncommitted. The wrapped
                ' exception is thrown to the caller, which decides whether to roll back.
                scCommand.ExecuteNonQuery()
            End Using

            ' The identity read runs on the same connection and in the same transaction, so it
            ' sees the row just inserted. If the caller later rolls back, the returned ID no
            ' longer names any row.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' CLng converts the Decimal from ExecuteScalar into the Long result, as in the
                ' first overload.
                Insert = CLng(cmdIdentity.ExecuteScalar)
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged, without any rollback here.
            Throw

        Catch ex As Exception
            ' Every other error is wrapped and rethrown, and the transaction is left for the
            ' caller to resolve.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a new record to the table &quot;xContacts&quot; in the database.
    ''' </summary>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, _
                                       ByVal stTransaction As SqlTransaction, _
                                       ByVal lngContactID As Long, _
                                       ByVal strContactCode As String, _
                                       ByVal strContactPosition As String, _
                                       ByVal strContactFirstName As String, _
                                       ByVal strContactLastName As String, _
                                       ByVal strContactInitials As String, _
                                       ByVal strContactPhone1 As String, _
                                       ByVal strContactPhone2 As String, _
                                       ByVal strContactMobile As String, _
                                       ByVal strContactFax As String, _
                                       ByVal strContactEmail As String, _
                                       ByVal strContactNote As String, _
                                       ByVal blnContactIsActive As Boolean, _
                                       ByVal lngSalutationID As Long, _
                                       ByVal lngCompanyID As Long, _
                                       ByVal lngDepartmentID As Long, _
                                       ByVal abytContactPicture() As Byte, _
                                       ByVal blnContactIsEmployee As Boolean, _
                                       ByVal guidContactGUID As Guid?, _
                                       ByVal blnContactIsJob As Boolean?)
        ' This is the explicit-ID insert run inside the caller's transaction on the caller's open
        ' connection. Nothing is returned, and nothing is committed or closed here.
        Try
            ' As in the other caller-connection explicit-ID overload, the statement lists
            ' ContactID without any SET IDENTITY_INSERT. The caller's session settings decide
            ' whether the explicit value is accepted.
            Dim strSQL As String = "INSERT INTO [xContacts] ([ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob]) VALUES (@ContactID, @ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob)"
            ' Enlisting the command in stTransaction means the row becomes permanent only if the
            ' caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt).Value = lngContactID
                scCommand.Parameters.Add("@ContactCode", SqlDbType.NVarChar).Value = strContactCode
                scCommand.Parameters.Add("@ContactPosition", SqlDbType.NVarChar).Value = strContactPosition
                scCommand.Parameters.Add("@ContactFirstName", SqlDbType.NVarChar).Value = strContactFirstName
                scCommand.Parameters.Add("@ContactLastName", SqlDbType.NVarChar).Value = strContactLastName
                scCommand.Parameters.Add("@ContactInitials", SqlDbType.NVarChar).Value = strContactInitials
                scCommand.Parameters.Add("@ContactPhone1", SqlDbType.NVarChar).Value = strContactPhone1
                scCommand.Parameters.Add("@ContactPhone2", SqlDbType.NVarChar).Value = strContactPhone2
                scCommand.Parameters.Add("@ContactMobile", SqlDbType.NVarChar).Value = strContactMobile
                scCommand.Parameters.Add("@ContactFax", SqlDbType.NVarChar).Value = strContactFax
                scCommand.Parameters.Add("@ContactEmail", SqlDbType.NVarChar).Value = strContactEmail
                scCommand.Parameters.Add("@ContactNote", SqlDbType.NVarChar).Value = strContactNote
                scCommand.Parameters.Add("@ContactIsActive", SqlDbType.Bit).Value = blnContactIsActive
                scCommand.Parameters.Add("@SalutationID", SqlDbType.BigInt).Value = lngSalutationID
                scCommand.Parameters.Add("@CompanyID", SqlDbType.BigInt).Value = lngCompanyID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                ' Picture, GUID and IsJob keep the same Nothing-to-NULL mapping, so the same
                ' caller data gives the same row whichever overload is used.
                If abytContactPicture Is Nothing Then
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactPicture", SqlDbType.Image).Value = abytContactPicture
                End If
                scCommand.Parameters.Add("@ContactIsEmployee", SqlDbType.Bit).Value = blnContactIsEmployee
                If guidContactGUID Is Nothing Then
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactGUID", SqlDbType.UniqueIdentifier).Value = guidContactGUID
                End If
                If blnContactIsJob Is Nothing Then
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@ContactIsJob", SqlDbType.Bit).Value = blnContactIsJob
                End If
                ' A rejected insert raises here and leaves the transaction pending for the caller
                ' to roll back.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception
            ' Every other error is wrapped with the shared message, and the original exception is
            ' kept as its inner exception.
            Throw New ApplicationException("clsxContacts.Insert: Error inserting record to table ""xContacts"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

End Class
