Option Strict On
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Shared data-access methods for table [aIcon]. The class keeps no state of its own. Most
''' operations come in three forms. One opens and closes its own connection from gConnectionString.
''' One runs on a connection the caller supplies. One also runs inside the caller's transaction.
''' Every failure reaches the caller as an ApplicationException whose message starts with the class
''' and method name and whose InnerException holds the original error. Only ThreadAbortException
''' passes through unwrapped.
''' </summary>
Friend NotInheritable Class clsaIcon

#Region " Static SELECT, INSERT, UPDATE, DELETE & Lookup Methods "

    ''' <summary>
    ''' Insert a record into table [aIcon].
    ''' </summary>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <returns>A <see cref="System.Guid"/> value representing the value of the [IconID] column.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function Insert(ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                            ByVal blnIconVisible As Boolean?) As Guid

        ' The GUID is created in the program before any database work, and it is returned only
        ' after ExecuteNonQuery succeeds. If the insert fails, the caller gets the
        ' ApplicationException and no ID. The connection is opened and closed within this call, so
        ' nothing stays open afterwards.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible]) " &
                "VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Generate a GUID for [IconID].
            Dim guidIconID = Guid.NewGuid()

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Populate the parameters of the SqlCommand.
                    scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                    ' A parameter whose Value is Nothing is not sent to the server at all, and the
                    ' INSERT then fails for a missing @IconForm. DBNull.Value is what stores SQL
                    ' NULL. An empty string is not Nothing, so it is stored as an empty value
                    ' rather than NULL.
                    If strIconForm Is Nothing Then
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                    End If
                    ' The same Nothing-to-DBNull mapping applies here: without it, a Nothing group
                    ' would leave @IconGroup unsent and the INSERT would fail.
                    If strIconGroup Is Nothing Then
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                    End If
                    ' Nothing becomes SQL NULL. Any string, including an empty one, is stored as
                    ' given.
                    If strIconItem Is Nothing Then
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                    End If
                    ' Nothing becomes SQL NULL. The caption is passed as a parameter value, so
                    ' quotes or other characters in it are stored as text and never read as SQL.
                    If strIconText Is Nothing Then
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                    End If
                    ' HasValue False stores NULL. True and False are stored as bit 1 and bit 0.
                    If Not blnIconVisible.HasValue Then
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                    End If

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using               ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using                   ' scConnection

            ' Return the GUID to the caller.
            Return guidIconID

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record into table [aIcon].
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Insert(ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' The caller chooses the key. This lets the caller know the ID before the row exists, for
        ' example to store it elsewhere first. Nothing here checks whether the ID is already in
        ' use; whatever the table itself enforces decides what happens to a repeated ID.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible])" &
                " VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Populate the parameters of the SqlCommand.
                    scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                    ' A Nothing argument must become DBNull.Value, because a parameter whose Value
                    ' is Nothing is not sent and the INSERT would fail for a missing @IconForm.
                    If strIconForm Is Nothing Then
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                    End If
                    If strIconGroup Is Nothing Then
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                    End If
                    If strIconItem Is Nothing Then
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                    End If
                    If strIconText Is Nothing Then
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                    End If
                    ' No value stores NULL in [IconVisible]; True or False store bit 1 or 0.
                    If Not blnIconVisible.HasValue Then
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                    End If

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using               ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using                   ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <returns>A <see cref="System.Guid"/> value representing the value of the [IconID] column.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                            ByVal blnIconVisible As Boolean?) As Guid

        ' The caller owns scConnection. It must already be open, because ExecuteNonQuery does not
        ' open it, and it is left open here. If the caller has begun a transaction on it, use the
        ' overload that takes stTransaction; a command without the transaction throws
        ' InvalidOperationException on such a connection.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible]) " &
                "VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Generate a GUID for [IconID].
            Dim guidIconID = Guid.NewGuid()

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing must become DBNull.Value here as well. A Nothing value leaves the
                ' parameter unsent, and the INSERT fails.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' An empty Nullable stores NULL; True or False store bit 1 or 0.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

            ' Return the GUID to the caller.
            Return guidIconID

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record into table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' The caller supplies both the connection, which must be open and stays open, and the key.
        ' A failure leaves the connection open and in the caller's hands.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible])" &
                " VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing is turned into DBNull.Value. Otherwise @IconForm would not be sent and
                ' the INSERT would fail.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' HasValue False stores NULL rather than a default bit value.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <returns>A <see cref="System.Guid"/> value representing the value of the [IconID] column.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                            ByVal blnIconVisible As Boolean?) As Guid

        ' stTransaction must be the pending transaction of scConnection. A connection with a
        ' pending local transaction refuses commands that do not carry it, which is why it is
        ' passed to the command. If the caller later rolls back, the returned GUID names no row.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible]) " &
                "VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Generate a GUID for [IconID].
            Dim guidIconID = Guid.NewGuid()

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing becomes DBNull.Value so the parameter is sent and stores NULL. A Nothing
                ' value would leave @IconForm unsent and fail the INSERT inside the caller's
                ' transaction.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' An empty Nullable stores NULL; True or False store bit 1 or 0.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

            ' Return the GUID to the caller.
            Return guidIconID

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record into table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' Runs inside the caller's transaction with the caller's ID. The row becomes permanent
        ' only when the caller commits. An error here does not roll back the transaction; that is
        ' left to the caller.
        Try
            ' Define the INSERT SQL Statement.
            Const strSQL As String =
                "INSERT INTO [aIcon] ([IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible])" &
                " VALUES (@IconID, @IconForm, @IconGroup, @IconItem, @IconText, @IconVisible)"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing must become DBNull.Value, or the parameter is not sent and the INSERT
                ' fails.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' No value stores NULL; True or False store bit 1 or 0.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Insert: Error inserting record to table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' Writes all five columns every time, so a Nothing argument clears its column to NULL
        ' rather than leaving it unchanged. To change only some columns, use the ParamArray
        ' overload. An IconID with no row updates nothing and raises no error, because the
        ' affected-row count from ExecuteNonQuery is discarded.
        Try
            ' Define the UPDATE SQL Statement.
            Const strSQL As String =
                "UPDATE [aIcon] SET [IconForm] = @IconForm, [IconGroup] = @IconGroup, [IconItem] = @IconItem, [IconText] = @IconText, [IconVisible] = @IconVisible " &
                "WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Populate the parameters of the SqlCommand.
                    scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                    ' Nothing sets [IconForm] to NULL here; it does not mean "leave as is". A
                    ' Nothing value left as it is would not be sent, and the UPDATE would fail for
                    ' a missing @IconForm.
                    If strIconForm Is Nothing Then
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                    End If
                    If strIconGroup Is Nothing Then
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                    End If
                    If strIconItem Is Nothing Then
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                    End If
                    If strIconText Is Nothing Then
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                    End If
                    ' An empty Nullable sets [IconVisible] to NULL; True or False set bit 1 or 0.
                    If Not blnIconVisible.HasValue Then
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                    End If

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using               ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using                   ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects corresponding to the columns of the table.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal guidIconID As Guid, ParamArray aspParams() As SqlParameter)

        ' Sets only the columns named by the parameters; every other column keeps its stored
        ' value. For example, passing New SqlParameter("@IconText", "Open") and New
        ' SqlParameter("@IconVisible", True) runs "UPDATE [aIcon] SET [IconText] = @IconText,
        ' [IconVisible] = @IconVisible WHERE [IconID] = @IconID". The column name is taken from
        ' the parameter name, so each name must be '@' followed by an existing column name.
        Try
            ' Create an array of parameters.
            Dim aSets As New System.Collections.Generic.List(Of String)
            ' With no parameters the SET list is empty and the statement reads "UPDATE [aIcon] SET
            ' WHERE [IconID] = @IconID". The server rejects that, so the caller gets an
            ' ApplicationException rather than a silent no-op.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This runs before the connection is opened, so a bad name stops the call
                    ' before anything is written. Because it is inside the Try, the caller sees it
                    ' wrapped: the outer message starts with "clsaIcon.Update:" and this exception
                    ' is the InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the UPDATE SET array.
                aSets.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the UPDATE SQL Statement.
            Dim strSQL As String = "UPDATE [aIcon] SET " & String.Join(", ", aSets.ToArray) & " WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Populate the parameters of the SqlCommand.
                    scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                    ' @IconID is added first, so aspParams must not also carry a parameter of that
                    ' name; the command would then hold @IconID twice and the statement fails.
                    ' AddRange attaches the caller's SqlParameter objects to this command. A
                    ' SqlParameter can belong to only one collection, so each call needs new
                    ' parameter objects.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using               ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using                   ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' Same full-row update on the caller's connection, which must be open and stays open.
        ' Every column is overwritten, and an unknown IconID changes nothing without an error.
        Try
            ' Define the UPDATE SQL Statement.
            Const strSQL As String =
                "UPDATE [aIcon] SET [IconForm] = @IconForm, [IconGroup] = @IconGroup, [IconItem] = @IconItem, [IconText] = @IconText, [IconVisible] = @IconVisible " &
                "WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing becomes DBNull.Value and clears the column. Passing the current value is
                ' the only way to keep it through this overload.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' No value writes NULL; True or False write bit 1 or 0.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects corresponding to the columns of the table.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid, ParamArray aspParams() As SqlParameter)

        ' Partial update on the caller's open connection. Only the named columns change; for
        ' example, a single @IconVisible parameter gives "UPDATE [aIcon] SET [IconVisible] =
        ' @IconVisible WHERE [IconID] = @IconID".
        Try
            ' Create an array of parameters.
            Dim aSets As New System.Collections.Generic.List(Of String)
            ' An empty parameter list leaves the SET clause empty and the statement fails on the
            ' server. The failure is wrapped as an ApplicationException.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown before any command is built, so nothing is sent to the
                    ' server. The caller receives it wrapped in the ApplicationException that
                    ' starts with "clsaIcon.Update:".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the UPDATE SET array.
                aSets.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the UPDATE SQL Statement.
            Dim strSQL As String = "UPDATE [aIcon] SET " & String.Join(", ", aSets.ToArray) & " WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' aspParams must not include @IconID, which is already added above. The parameter
                ' objects become attached to this command and cannot be added to another command
                ' afterwards.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="strIconForm">A <see cref="System.String"/> value representing the value of the [IconForm] column.</param>
    ''' <param name="strIconGroup">A <see cref="System.String"/> value representing the value of the [IconGroup] column.</param>
    ''' <param name="strIconItem">A <see cref="System.String"/> value representing the value of the [IconItem] column.</param>
    ''' <param name="strIconText">A <see cref="System.String"/> value representing the value of the [IconText] column.</param>
    ''' <param name="blnIconVisible">A <see cref="System.Nullable(Of Boolean)"/> value representing the value of the [IconVisible] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid, ByVal strIconForm As String, ByVal strIconGroup As String, ByVal strIconItem As String, ByVal strIconText As String,
                                       ByVal blnIconVisible As Boolean?)

        ' Full-row update inside the caller's transaction. The change is undone if the caller
        ' rolls back. Every column is overwritten, with Nothing meaning NULL.
        Try
            ' Define the UPDATE SQL Statement.
            Const strSQL As String =
                "UPDATE [aIcon] SET [IconForm] = @IconForm, [IconGroup] = @IconGroup, [IconItem] = @IconItem, [IconText] = @IconText, [IconVisible] = @IconVisible " &
                "WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' Nothing clears [IconForm] to NULL; it is turned into DBNull.Value so the
                ' parameter is actually sent.
                If strIconForm Is Nothing Then
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconForm", SqlDbType.NVarChar).Value = strIconForm
                End If
                If strIconGroup Is Nothing Then
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconGroup", SqlDbType.NVarChar).Value = strIconGroup
                End If
                If strIconItem Is Nothing Then
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconItem", SqlDbType.NVarChar).Value = strIconItem
                End If
                If strIconText Is Nothing Then
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconText", SqlDbType.NVarChar).Value = strIconText
                End If
                ' No value writes NULL; True or False write bit 1 or 0.
                If Not blnIconVisible.HasValue Then
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@IconVisible", SqlDbType.Bit).Value = blnIconVisible
                End If

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using                   ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects corresponding to the columns of the table.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid, ParamArray aspParams() As SqlParameter)

        ' Partial update inside the caller's transaction. Columns not named keep their values.
        ' With @IconText alone it runs "UPDATE [aIcon] SET [IconText] = @IconText WHERE [IconID] =
        ' @IconID".
        Try
            ' Create an array of parameters.
            Dim aSets As New System.Collections.Generic.List(Of String)
            ' No parameters means an empty SET clause. The statement fails, and the caller's
            ' transaction is left for the caller to roll back or continue.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the command runs, so the transaction is not touched by this
                    ' call. The caller sees it wrapped with the "clsaIcon.Update:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the UPDATE SET array.
                aSets.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the UPDATE SQL Statement.
            Dim strSQL As String = "UPDATE [aIcon] SET " & String.Join(", ", aSets.ToArray) & " WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Populate the parameters of the SqlCommand.
                scCommand.Parameters.Add("@IconID", SqlDbType.UniqueIdentifier).Value = guidIconID
                ' @IconID is added above, so aspParams must not hold it again. The parameters are
                ' now owned by this command's collection, and reusing them in another command
                ' throws.
                scCommand.Parameters.AddRange(aspParams)

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Update: Error updating record in table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow() As DataRow

        ' Stays Nothing when the table is empty. The query has no WHERE and no ORDER BY, so the
        ' whole table is read to return one row, and which row comes first is up to the server.
        Dim drRecord As DataRow = Nothing

        ' The connection is opened and closed within this call. Any failure, including opening the
        ' connection, reaches the caller as an ApplicationException starting with
        ' "clsaIcon.GetDataRow:".
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        Using dtTable As New DataTable("aIcon")

                            ' Fill the table with the results of the query.
                            daAdapter.Fill(dtTable)

                            ' If we got a record, set the return value.
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first row is kept, and every later row is dropped.
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using   ' dtTable

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow

        ' Nothing is returned when no row matches the parameters. A call with no arguments binds
        ' to the parameterless GetDataRow() overload instead of this one.
        Dim drRecord As DataRow = Nothing

        ' Every parameter becomes an equality test on the column of the same name, joined with
        ' AND. For example, @IconForm = "frmMain" and @IconItem = "btnSave" give "WHERE [IconForm]
        ' = @IconForm AND [IconItem] = @IconItem".
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' A parameter named after a column that is not in [aIcon] is not caught here; the
            ' server rejects the statement, and the error comes back wrapped.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The check runs inside the Try, so the caller gets it wrapped in an
                    ' ApplicationException with the "clsaIcon.GetDataRow:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' With an empty aspParams array the statement keeps no WHERE clause and reads the
            ' whole table.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        Using dtTable As New DataTable("aIcon")

                            ' Fill the table with the results of the query.
                            daAdapter.Fill(dtTable)

                            ' If we got a record, set the return value.
                            If dtTable.Rows.Count > 0 Then
                                ' When several rows match, only the first one the server returns
                                ' is kept. No ORDER BY is given, so that choice is not fixed.
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using   ' dtTable

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to idenify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing when nothing matches the pattern. The error prefix below reads
        ' "clsaIcon.GetDataRow", not GetDataRowLike.
        Dim drRecord As DataRow = Nothing

        ' String parameters become LIKE tests and all others equality tests, joined with AND. For
        ' example, @IconForm = "frm%" gives "WHERE [IconForm] LIKE @IconForm".
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped by the Catch below, so the caller sees this text as the inner
                    ' message of a "clsaIcon.GetDataRow:" error.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' Only a parameter whose Value is a String is compared with LIKE; every other
                    ' type uses "=". LIKE reads '_' as any single character and '[' as the start
                    ' of a character set. A literal underscore in the value, as in "btn_Save",
                    ' therefore also matches "btnXSave".
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Booleans, Guids and numbers are compared exactly. For example, @IconVisible
                    ' = True adds "[IconVisible] = @IconVisible". Combined with a string term it
                    ' gives "WHERE [IconForm] LIKE @IconForm AND [IconVisible] = @IconVisible".
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' No parameters means no WHERE, and the first row of the whole table is returned.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        Using dtTable As New DataTable("aIcon")

                            ' Fill the table with the results of the query.
                            daAdapter.Fill(dtTable)

                            ' If we got a record, set the return value.
                            If dtTable.Rows.Count > 0 Then
                                ' Patterns can match many rows. Only the first one returned is
                                ' kept, and without an ORDER BY which one that is is up to the
                                ' server.
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using   ' dtTable

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal guidIconID As Guid) As DataRow

        ' Nothing is returned when no row has this IconID. AddWithValue infers the
        ' uniqueidentifier type from the Guid argument.
        Dim drRecord As DataRow = Nothing

        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        Using dtTable As New DataTable("aIcon")

                            ' Fill the table with the results of the query.
                            daAdapter.Fill(dtTable)

                            ' If we got a record, set the return value.
                            If dtTable.Rows.Count > 0 Then
                                ' Any further rows that share the IconID are dropped.
                                drRecord = dtTable.Rows(0)
                            End If

                        End Using   ' dtTable

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable() As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Returns a new DataTable named "aIcon" that the caller owns. With no rows it is empty,
        ' never Nothing, because every failure throws rather than returning. Column types follow
        ' the query result, so [IconID] arrives as Guid and [IconVisible] as Boolean.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' strOrderBy is checked by SafeOrderBy and pasted into the statement text. For example,
        ' "IconForm, IconItem DESC" gives "... FROM [aIcon] ORDER BY IconForm, IconItem DESC". A
        ' rejected sort order arrives wrapped twice: this method's ApplicationException around the
        ' one SafeOrderBy throws.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Each parameter adds an equality test on the column it names, joined with AND. The result
        ' is an empty table, not Nothing, when no row matches.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' An empty aspParams array selects every row of the table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped by the Catch below, which prefixes the message with
                    ' "clsaIcon.GetDataTable:".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when there is at least one test; otherwise the plain
            ' SELECT stays as it is.
            If aWhere.Count > 0 Then
                ' For example, @IconForm = "frmMain" and @IconVisible = True give "WHERE
                ' [IconForm] = @IconForm AND [IconVisible] = @IconVisible".
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Filters by equality on the named columns, then sorts by strOrderBy. A bad sort order or
        ' a bad parameter name both end up wrapped as "clsaIcon.GetDataTable:" errors.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned in the requested order.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This is thrown before the sort order is checked, so a bad name is reported
                    ' first.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when there is at least one test.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' String values become LIKE patterns and other values equality tests. For example,
        ' @IconItem = "btn%" with @IconVisible = False gives "WHERE [IconItem] LIKE @IconItem AND
        ' [IconVisible] = @IconVisible".
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE and the full table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Reported through the Catch below as part of a "clsaIcon.GetDataTable:"
                    ' error.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' A pattern with no '%' matches only text equal to it. '_' still matches any
                    ' single character, so "a_b" also finds "axb".
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A number stored as a String still takes the LIKE branch above. The branch
                    ' depends on the Value's type, not on the column's type.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test was built.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' LIKE filter plus sort. The result is an empty DataTable when nothing matches, never
        ' Nothing.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, all rows are returned in the order strOrderBy gives.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before SafeOrderBy runs, so a bad parameter name is reported even
                    ' when the sort order is also bad.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' Only String values become LIKE patterns; the wildcard has to be inside the
                    ' value itself.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            ' ORDER BY comes last; SafeOrderBy's check applies before the text is pasted in.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Returns an empty table, not Nothing, when no row has this IconID, so callers test
        ' Rows.Count.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' The sort applies only among rows that share this IconID. A Nothing or empty strOrderBy
        ' leaves those rows in no particular order.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dtTable = New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet() As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' The rows land in dsData.Tables("aIcon"), the name given to Fill, and callers index by
        ' that name. The DataSet is returned even with no rows, holding an empty "aIcon" table.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Same as GetDataSet() with the rows sorted by strOrderBy. A rejected sort order arrives
        ' as an ApplicationException wrapping SafeOrderBy's.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter on the named columns. The result table is dsData.Tables("aIcon").
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' An empty aspParams array returns the whole table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped by the Catch below with the "clsaIcon.GetDataSet:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter and sort. The DataSet always holds an "aIcon" table, empty when nothing
        ' matches.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters the whole table is returned, sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Reported before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause must come before the ORDER BY that is appended next.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter into a DataSet. String values are patterns and every other type is compared
        ' exactly.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataSet:" prefix by the Catch below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' A literal '%', '_' or '[' in a String value is read as a pattern character,
                    ' not as plain text.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter plus sort into a DataSet. The results are in dsData.Tables("aIcon").
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned in strOrderBy order.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is built before ORDER BY is appended.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            ' A Nothing or empty sort order comes back from SafeOrderBy as a constant sort, so the rows
            ' come back in no particular order.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' The DataSet holds an "aIcon" table with every row that has this IconID, and an empty
        ' table when there is none.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Sorts only the rows with this IconID. strOrderBy must pass SafeOrderBy and must name
        ' result columns.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Same query and result as GetDataSet(guidIconID). Only the error prefix,
        ' "clsaIcon.GetRecord", differs.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Same query and result as GetDataSet(aspParams), under the "clsaIcon.GetRecord" error
        ' prefix. Despite the summary, every matching row is returned, not just one.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' An empty aspParams array returns the whole table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetRecord:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE variant of GetRecord. String values are patterns; all matching rows land in
        ' dsData.Tables("aIcon").
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE and every row.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' The '%' must be in the value. Without it, LIKE finds only the exact text.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    ' Create a new data adapter to fill the table into a data set.
                    Using daAdapter As New SqlDataAdapter(scCommand)

                        ' Create a new data set to store the results of the query.
                        dsData = New DataSet

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dsData, "aIcon")

                    End Using       ' daAdapter

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Stays Nothing when the table is empty. Without an ORDER BY, which row counts as first is
        ' up to the server.
        Dim drRecord As DataRow = Nothing

        ' Fill opens scConnection itself if it is closed and closes it again afterwards, and
        ' leaves an open connection open. These reads, unlike the write overloads, therefore also
        ' work on a closed connection. If the caller has a transaction pending on it, the
        ' transaction overload must be used.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Rows after the first are dropped.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the record to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing when no row matches the equality tests built from aspParams.
        Dim drRecord As DataRow = Nothing

        ' Runs on the caller's connection, which Fill opens and closes itself only if it was
        ' closed. The column name comes from each parameter name, as in "[IconItem] = @IconItem".
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE, and the first row of the whole table is returned.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataRow:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first match is kept, and its choice is not fixed without an
                            ' ORDER BY.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to idenify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing when nothing matches. String values are LIKE patterns and other values
        ' equality tests.
        Dim drRecord As DataRow = Nothing

        ' Uses the caller's connection. Fill leaves an open connection open and closes one it
        ' opened itself.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, the first row of the whole table comes back.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' A String value such as "frm%" gives "[IconForm] LIKE @IconForm". '_' and '['
                    ' in the value also act as pattern characters.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Later matches are dropped.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid) As DataRow

        ' Nothing is returned when no row has this IconID. The query runs on the caller's
        ' connection.
        Dim drRecord As DataRow = Nothing

        ' Fill opens a closed connection and closes it again; an open one stays open for the
        ' caller.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first row with this IconID is returned.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Returns an empty table, not Nothing, when [aIcon] has no rows. The caller's connection
        ' is left in the state it was passed in.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Sorted read on the caller's connection. A rejected strOrderBy arrives as an
        ' ApplicationException wrapping SafeOrderBy's.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Equality filter on the caller's connection. The result is an empty DataTable when
        ' nothing matches.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means every row is returned.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataTable:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Equality filter and sort on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, all rows are returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Reported before SafeOrderBy is reached.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE is built first, because ORDER BY must come after it.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' LIKE filter on the caller's connection. Only String values become patterns.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataTable:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' A String value with no wildcard matches only equal text.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLikeSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' LIKE filter and sort on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned in strOrderBy order.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause precedes the ORDER BY appended on the next line.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Rows with this IconID, read on the caller's connection; an empty table when none exist.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Sorts only the rows sharing this IconID. strOrderBy must pass SafeOrderBy.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' The result sits in dsData.Tables("aIcon"). The caller's connection keeps whatever open
        ' or closed state it had.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Sorted DataSet on the caller's connection. An empty or Nothing strOrderBy leaves the rows
        ' in no particular order.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter into dsData.Tables("aIcon") on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataSet:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter and sort into a DataSet on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, all rows are returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE must be in place before ORDER BY is appended.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter into a DataSet on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means every row.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataSet:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' The pattern comes from the String value itself, for example "%Save" for
                    ' captions ending in Save.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLikeSort(strOrderBy As String, ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter and sort into a DataSet on the caller's connection.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE comes before the ORDER BY appended next.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' An "aIcon" table with the rows for this IconID, empty when there are none.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection, guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Sorts only the rows with this IconID; strOrderBy must pass SafeOrderBy.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Same result as GetDataSet(scConnection, guidIconID) under the "clsaIcon.GetRecord" error
        ' prefix.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Returns every row matching the equality tests, not just one, in dsData.Tables("aIcon").
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means the whole table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetRecord:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE variant of GetRecord on the caller's connection. All matching rows are returned.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' String values are patterns; their '%', '_' and '[' keep their LIKE meaning.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Stays Nothing when the table is empty. The read runs inside the caller's transaction, so
        ' it sees rows that transaction has inserted, changed or deleted but not yet committed.
        Dim drRecord As DataRow = Nothing

        ' The transaction must be passed to the command. A connection with a pending local
        ' transaction rejects commands that do not carry it.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first row is kept, and without an ORDER BY which row that
                            ' is is up to the server.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the record to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing when nothing matches. The read sees the transaction's own uncommitted
        ' changes.
        Dim drRecord As DataRow = Nothing

        ' Equality tests from the parameter names, run inside stTransaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means the first row of the whole table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataRow:" prefix. The transaction itself is
                    ' not rolled back here.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Later matches are dropped.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to idenify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow

        ' Stays Nothing when nothing matches the patterns. Runs inside the caller's transaction.
        Dim drRecord As DataRow = Nothing

        ' String values become LIKE patterns and other values equality tests, joined with AND.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataRow:" prefix; the transaction is left as
                    ' it was.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' The wildcard must be in the String value; '_' also matches any one
                    ' character.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Only the first match is kept.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataRow"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid) As DataRow

        ' Nothing when no row has this IconID, including a row this transaction has already
        ' deleted but not committed.
        Dim drRecord As DataRow = Nothing

        ' Reads through stTransaction, so an insert made earlier in the same transaction is found.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    Using dtTable As New DataTable("aIcon")

                        ' Fill the table with the results of the query.
                        daAdapter.Fill(dtTable)

                        ' If we got a record, set the return value.
                        If dtTable.Rows.Count > 0 Then
                            ' Rows after the first are dropped.
                            drRecord = dtTable.Rows(0)
                        End If

                    End Using       ' dtTable

                End Using           ' daAdapter

            End Using               ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataRow: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drRecord

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Whole-table read inside the caller's transaction. It includes that transaction's
        ' uncommitted changes and returns an empty table, never Nothing, when there are no rows.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Sorted whole-table read inside the transaction. A rejected sort order is wrapped twice,
        ' as in the other Sort methods.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Equality filter inside the caller's transaction; an empty table when nothing matches.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means every row.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataTable:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Equality filter and sort inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE must precede the ORDER BY appended next.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' LIKE filter inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataTable:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' Only String values become LIKE patterns; the rest are compared with "=".
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableLikeSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' LIKE filter and sort inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE is built before ORDER BY is appended.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Rows with this IconID as the transaction sees them; an empty table when none exist.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataTable"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataTableSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, guidIconID As Guid) As DataTable

        ' Initialize the return value.
        Dim dtTable As DataTable

        ' Sorts only the rows with this IconID, inside the transaction.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dtTable = New DataTable("aIcon")

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dtTable)

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataTable: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtTable

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' The result is in dsData.Tables("aIcon") and includes the transaction's uncommitted
        ' changes.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Sorted DataSet read inside the transaction. An empty or Nothing strOrderBy leaves the rows
        ' in no particular order.
        Try
            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter into a DataSet inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means every row.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataSet:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Equality filter and sort into a DataSet inside the transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, all rows are returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE comes before the ORDER BY appended next.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter into a DataSet inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetDataSet:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' The pattern is the String value itself, wildcards included.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects records from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSetLikeSort(strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE filter and sort into a DataSet inside the transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' With no parameters, every row is returned sorted.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown before the sort order is checked.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' WHERE must come before ORDER BY.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Selects a single record from table [aIcon] and loads into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' An "aIcon" table with this IconID's rows as the transaction sees them.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetDataSet: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Same result as GetDataSet(scConnection, stTransaction, guidIconID) under the
        ' "clsaIcon.GetRecord" error prefix.
        Try
            ' Define the SELECT SQL Statement.
            Const strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' Returns every row matching the equality tests, read inside the caller's transaction.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means the whole table.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped with the "clsaIcon.GetRecord:" prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Select a single record from table [aIcon] and load into a <see cref="System.Data.DataSet"/>.
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be selected.</param>
    ''' <returns>A <see cref="System.Data.DataSet"/> containing the selected data.</returns>
    ''' <remarks>All string fields are just tested for LIKE, so all string parameters to this function should have the '%' wildcard included.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet

        ' Initialize the return value.
        Dim dsData As DataSet

        ' LIKE variant of GetRecord inside the caller's transaction. All matching rows are
        ' returned.
        Try
            ' Create an array of parameters.
            Dim aWhere As New System.Collections.Generic.List(Of String)
            ' No parameters means no WHERE.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' String values are LIKE patterns; numbers and Booleans are compared exactly.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the SELECT SQL Statement.
            Dim strSQL As String =
                "SELECT [IconID], [IconForm], [IconGroup], [IconItem], [IconText], [IconVisible] " &
                "FROM [aIcon]"
            ' The WHERE clause is added only when at least one test exists.
            If aWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Create a new data adapter to fill the table into a data set.
                Using daAdapter As New SqlDataAdapter(scCommand)

                    ' Create a new data set to store the results of the query.
                    dsData = New DataSet

                    ' Fill the table with the results of the query.
                    daAdapter.Fill(dsData, "aIcon")

                End Using       ' daAdapter

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.GetRecord: Error retrieving data from table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dsData

    End Function

    ''' <summary>
    ''' Deletes a record from table [aIcon].
    ''' </summary>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Delete(ByVal guidIconID As Guid)

        ' Deleting an IconID that is not in the table affects no row and raises no error. The row
        ' count from ExecuteNonQuery is not returned, so the caller cannot tell the two cases
        ' apart.
        Try
            ' Define the DELETE SQL Statement.
            Const strSQL As String =
                "DELETE FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new connection.
            Using scConnection As New SqlConnection(gConnectionString)

                ' Open the connection.
                scConnection.Open()

                ' Create a new command, associated with the connection.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Add the parameters.
                    scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                    ' Execute the query.
                    scCommand.ExecuteNonQuery()

                End Using           ' scCommand

                ' Close the connection.
                scConnection.Close()

            End Using               ' scConnection

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Delete: Error deleting data from table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidIconID As Guid)

        ' Deletes on the caller's connection, which must already be open; ExecuteNonQuery does not
        ' open it. An unknown IconID deletes nothing and raises no error.
        Try
            ' Define the DELETE SQL Statement.
            Const strSQL As String =
                "DELETE FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Delete: Error deleting data from table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from table [aIcon].
    ''' </summary>
    ''' <param name="scConnection">An open <see cref="System.Data.SqlClient.SqlConnection"/> to the database.</param>
    ''' <param name="stTransaction">A <see cref="System.Data.SqlClient.SqlTransaction"/> object associated with the database.</param>
    ''' <param name="guidIconID">A <see cref="System.Guid"/> value representing the value of the [IconID] column.</param>
    ''' <exception cref="System.ApplicationException">Thrown when a database error occurs.</exception>
    Friend Overloads Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidIconID As Guid)

        ' Deletes inside the caller's transaction. The row comes back if the caller rolls back. An
        ' unknown IconID deletes nothing and raises no error.
        Try
            ' Define the DELETE SQL Statement.
            Const strSQL As String =
                "DELETE FROM [aIcon] WHERE [IconID] = @IconID"

            ' Create a new command, associated with the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters.
                scCommand.Parameters.AddWithValue("@IconID", guidIconID)

                ' Execute the query.
                scCommand.ExecuteNonQuery()

            End Using           ' scCommand

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.Delete: Error deleting data from table ""aIcon"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Filters the records of a table for the first match.
    ''' </summary>
    ''' <param name="dtTable">A <see cref="System.Data.DataTable"/> filled from table [aIcon].</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be found.</param>
    ''' <returns>A <see cref="System.Data.DataRow"/> containing the selected data. Returns <c>Nothing</c> if no record is selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when an error occurs manipulating the data in the table.</exception>
    Friend Overloads Shared Function LookupDataRowFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataRow

        ' Initialize the return value.
        Dim drData As DataRow

        ' Build a filter from the criteria array.
        Dim aWhere As New System.Collections.Generic.List(Of String)
        ' Builds a DataTable.Select filter expression, not SQL, and matches it against rows
        ' already in memory; the database is not touched. Terms are joined with AND. Only the
        ' runtime type of each parameter's Value decides how the value is written; the SqlDbType
        ' is ignored. String comparisons follow dtTable.CaseSensitive, which is False by default,
        ' so 'main' also matches 'Main'.
        Try
            ' Each parameter adds one "Column = value" term. The column name is the parameter name
            ' minus its first character and is written without brackets, so it must be a plain
            ' identifier such as IconForm. The order of the type tests matters: String is tested
            ' before IsNumeric, so "42" given as a String is compared as quoted text, not as a
            ' number.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The '@' check runs inside the Try, so the caller receives this message
                    ' wrapped in the outer ApplicationException that starts with
                    ' "clsaIcon.LookupDataRowFromTable:". No term is built from a name that fails
                    ' the check.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' Strings are quoted and any embedded single quote is doubled, the escape the
                    ' filter syntax expects. For example, @IconText = "Item's list" becomes
                    ' IconText = 'Item''s list'.
                    aWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' A Boolean is written as the quoted text produced by CStr, so @IconVisible =
                    ' True becomes IconVisible = 'True'. The Boolean test comes before IsNumeric,
                    ' so a Boolean always takes this branch.
                    aWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    aWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers are formatted with the invariant culture, so the decimal separator
                    ' is always a period. On a machine whose culture uses a comma, 2.5 is still
                    ' written "2.5" and the expression still parses.
                    aWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Every other Value type ends here. That includes Guid, so rows cannot be
                    ' found by IconID through these lookups, and DBNull, so a NULL cannot be
                    ' matched. A Value of Nothing fails every test above, and the GetType call on
                    ' this line then throws NullReferenceException; the Catch below wraps it like
                    ' any other error.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is an empty string, and Select returns every row, so
            ' the call yields the first row of dtTable. When several rows match, only the first
            ' one Select returns is kept.
            Dim drRows() As DataRow = dtTable.Select(String.Join(" AND ", aWhere.ToArray))
            ' No match gives the caller Nothing rather than an exception. A match hands back the
            ' row object that belongs to dtTable itself, so edits the caller makes to it change
            ' dtTable.
            If drRows Is Nothing OrElse drRows.Length = 0 Then
                Return Nothing
            Else
                ' Assign the first row in the array.
                drData = drRows(0)
            End If

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.LookupDataRowFromTable: Error filtering data in table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return drData

    End Function

    ''' <summary>
    ''' Filters the records of a table for all matches.
    ''' </summary>
    ''' <param name="dtTable">A <see cref="System.Data.DataTable"/> filled from table [aIcon].</param>
    ''' <param name="aspParams">An array of <see cref="System.Data.SqlClient.SqlParameter"/> objects to identify the records to be found.</param>
    ''' <returns>A <see cref="System.Data.DataTable"/> containing the selected data. Returns an empty <see cref="System.Data.DataTable"/> if no records are selected.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when an error occurs manipulating the data in the table.</exception>
    Friend Overloads Shared Function LookupDataTableFromTable(dtTable As DataTable, ParamArray aspParams() As SqlParameter) As DataTable

        ' Build a filter from the criteria array.
        Dim aWhere As New System.Collections.Generic.List(Of String)
        Dim drSelect() As DataRow
        Dim dtData As DataTable
        Try
            dtData = dtTable.Clone()

            ' Terms are built by the same rules as in LookupDataRowFromTable. Strings are quoted
            ' with doubled single quotes, Booleans are written as quoted 'True' or 'False', and
            ' numbers use the invariant culture. Guid, DBNull and any other type end in the
            ' exception below.
            For Each spParam In aspParams
                ' Ensure each parameter name begins with "@".
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This check sits inside the Try, so the caller sees it wrapped in an
                    ' ApplicationException whose message starts with
                    ' "clsaIcon.LookupDataTableFromTable:".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Add each column name to the WHERE array.
                If TypeOf spParam.Value Is String Then
                    ' For example, @IconForm = "O'Neil form" becomes IconForm = 'O''Neil form'.
                    ' Without the doubling, the lone quote would end the literal early and the
                    ' filter would not parse.
                    aWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    aWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is DateTime Then
                    aWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers go through invariant formatting, so the filter text is the same
                    ' whatever culture the program runs under; 0.5 is always written "0.5".
                    aWhere.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' A Value of Nothing fails every test above, and GetType then throws
                    ' NullReferenceException, which the Catch wraps. A Guid or DBNull value stops
                    ' here with this message.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is empty and every row of dtTable is selected. Terms
            ' are combined with AND, so adding a parameter can only narrow the match.
            drSelect = dtTable.Select(String.Join(" AND ", aWhere.ToArray))
            If drSelect IsNot Nothing Then
                ' Matching rows are copied with ImportRow rather than moved, so dtTable keeps all
                ' its rows. Later edits to the result do not reach dtTable.
                For Each drTable As DataRow In drSelect
                    dtData.ImportRow(drTable)
                Next
            End If

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' This type of exception occurs as a result of Response.End(), Response.Redirect(),
            ' or Server.Transfer(). Simply re-throw this exception.
            Throw

        Catch ex As Exception
            ' Process a database exception.
            Throw New ApplicationException("clsaIcon.LookupDataTableFromTable: Error filtering data in table ""aIcon"": " & ex.Message, ex)

        End Try

        ' Return the value to the caller.
        Return dtData

    End Function

    ''' <summary>
    ''' Ensures a sort expression holds only column names, brackets, commas, periods, whitespace and sort keywords.
    ''' </summary>
    ''' <param name="strOrderBy">The sort order for the resulting table.</param>
    ''' <returns>The sort order, unchanged, or a constant sort when it is Nothing or blank.</returns>
    ''' <exception cref="System.ApplicationException">Thrown when the sort order holds other characters.</exception>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String

        ' Only a comma-separated list of column names passes, each plain or [bracketed], optionally
        ' dotted and followed by an optional ASC or DESC.
        ' "[IconForm] DESC, IconItem" passes, while "LEN(IconText)" fails on its parentheses. A
        ' Nothing or blank sort order is returned as a constant sort, so the caller's statement does
        ' not end in a bare "ORDER BY" and its rows come back in no particular order.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' Every caller calls this inside its own Try, so this exception never reaches the
            ' caller as it is. The caller's Catch wraps it in a second ApplicationException whose
            ' message starts with the calling method's name, and this one becomes the
            ' InnerException.
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If

        ' The text is returned unchanged, with no trimming, quoting or bracketing, and is pasted
        ' into the statement after "ORDER BY". ORDER BY cannot take a parameter value. Every name
        ' in the text must be a column of the result, or the server rejects the statement.
        Return strOrderBy

    End Function

#End Region   ' Static SELECT, UPDATE, DELETE & Lookup Methods

End Class
