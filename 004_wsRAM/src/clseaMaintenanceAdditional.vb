' Writes one row into the eaMaintenanceAdditional table through a parameterised INSERT that always
' names the same eight columns, with the GUID column MaintenanceAdditionalID among them. The
' overloads come in two groups doing the same work. The first group opens and closes its own
' SqlConnection from gConnectionString on each call. The second group runs on a connection the
' caller passes in and leaves that connection as it found it. In each group the key is either made
' by Guid.NewGuid (returned by the Function form, or written back into the DataRow) or taken from
' the caller, and every failure except a thread abort is rethrown as an ApplicationException that
' keeps the original as InnerException.
Imports Infragistics.Win.UltraWinGrid

Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMaintenanceAdditional

#Region " Insert Methods "

#Region " Insert Methods - connectionString "

    ''' <summary>Inserts record to database table.</summary>
    Friend Shared Function Insert(ByVal dtAdditionalDateTime As Nullable(Of DateTime), ByVal dtMaintenanceDateTime As Nullable(Of DateTime), ByVal decAssetID As Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As Nullable(Of Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String) As Guid
        ' Opening the connection sits inside the Try as well, so a bad connection string or an
        ' unreachable server ends in the same wrapping Catch as a failed insert.
        Try

            ' Only the table name is concatenated, and it is a literal; every value travels as a
            ' parameter, so quotes or brackets inside notes or names are stored as text and cannot
            ' change the statement.
            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            ' Primary key column is not auto-increment, assign it before insert.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid
            ' The Using blocks dispose the command and the connection even when ExecuteNonQuery
            ' throws, so a failed insert does not leave a pooled connection checked out.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound before the other columns, and this same value is the one
                    ' returned at the end, so a caller only ever receives a GUID for a row the
                    ' insert accepted.
                    scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

                    ' A nullable argument with no value is sent as DBNull.Value so the column gets
                    ' SQL NULL; leaving Value as Nothing would make SqlClient treat the parameter
                    ' as not supplied and fail the statement.
                    If Not dtAdditionalDateTime.HasValue Then
                        scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' Assigning the Nullable to the Object-typed Value boxes the underlying
                        ' DateTime. SqlDbType.DateTime has a narrower range than .NET DateTime, so
                        ' DateTime.MinValue is rejected and surfaces as the ApplicationException
                        ' below.
                        scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
                    End If
                    If Not dtMaintenanceDateTime.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
                    End If
                    If Not decAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' No precision or scale is set on the Decimal parameter, so SqlClient
                        ' derives them from the value passed in.
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If
                    ' Only Nothing becomes NULL; an empty string is stored as an empty NVARCHAR
                    ' value, so a caller wanting NULL in the column must pass Nothing.
                    If strAdditionalNote Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No Size is set on the NVarChar parameters, so each parameter's length
                        ' follows the string actually passed; a string longer than the column
                        ' fails at execution.
                        scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
                    End If
                    If Not guidAdditionalGroupID.HasValue Then
                        scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        ' The group GUID is written as given, and nothing here checks that it
                        ' matches any other row or table.
                        scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
                    End If
                    If strAdditionalAction Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
                    End If
                    If strAdditionalAssignTo Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
                    End If
                    ' The affected-row count is ignored. A rejected insert, such as a NULL into a
                    ' required column, raises a SqlException instead, which the Catch below wraps.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The explicit Close is followed by disposal at End Using, and closing an already
                ' closed SqlConnection does nothing, so the double close is harmless.
                scConnection.Close()
            End Using
            ' Reached only after ExecuteNonQuery returned, so the returned GUID identifies a
            ' stored row.
            Return guidMaintenanceAdditionalID
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Rethrowing a ThreadAbortException unchanged, ahead of the general handler, keeps an
            ' aborting thread from being wrapped into an ApplicationException.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException, so callers catching
            ' ApplicationException can still reach the SqlException and its error number.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Inserts record to database table.</summary>
    Friend Shared Sub Insert(ByVal guidMaintenanceAdditionalID As Guid, ByVal dtAdditionalDateTime As Nullable(Of DateTime), ByVal dtMaintenanceDateTime As Nullable(Of DateTime), ByVal decAssetID As Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As Nullable(Of Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String)
        ' This is the same statement and null mapping as the Function overload, except that the
        ' caller supplies the key, so nothing is returned.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound exactly as passed; reusing a GUID already stored fails the
                    ' insert if the column carries a unique or primary key.
                    scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                    If Not dtAdditionalDateTime.HasValue Then
                        scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
                    End If
                    If Not dtMaintenanceDateTime.HasValue Then
                        scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
                    End If
                    If Not decAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If
                    ' Only Nothing maps to NULL here too; an empty string is stored as an empty
                    ' value.
                    If strAdditionalNote Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
                    End If
                    If Not guidAdditionalGroupID.HasValue Then
                        scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
                    End If
                    If strAdditionalAction Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
                    End If
                    If strAdditionalAssignTo Is Nothing Then
                        scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
                    End If
                    ' The insert runs on its own, in the server's autocommit mode, because no
                    ' transaction is set on this command.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The connection is closed before End Using disposes it, returning it to the pool
                ' on the success path.
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, as in every overload of this class.
            Throw
        Catch ex As Exception
            ' Same message prefix as the other Insert overloads, with the underlying message
            ' appended and the original kept as InnerException.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Inserts record to database table, in case when database table's primary key column is auto-increment; initializes the key value of <paramref name="drRow"/> with new value.</summary>
    Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)
        ' Column values are read from drRow rather than from typed arguments, so the caller must
        ' pass a row that has every column named below.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            ' Primary key column is not auto-increment, assign it before insert.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid
            ' This connection is private to the call, so the row's insert is not grouped with any
            ' other work the caller does.
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key comes from Guid.NewGuid, never from the row; any
                    ' MaintenanceAdditionalID already in drRow is ignored and then overwritten
                    ' below.
                    scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

                    ' Row values are copied as they stand: a DBNull in the row goes straight
                    ' through as SQL NULL, so no HasValue or Nothing checks are needed. A row
                    ' lacking one of these column names makes Item throw before the command runs.
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                    ' AssetID is bound as Decimal, but the row value is an Object; a value that
                    ' cannot convert to decimal fails when the command executes, not when the
                    ' parameter is added.
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")
                    ' If this throws, the next line is skipped, so drRow keeps its previous key
                    ' and nothing partial is written back.
                    scCommand.ExecuteNonQuery()
                    ' The row receives the new key only after a successful insert. Setting the
                    ' column raises the row's column-change events, and an Unchanged row becomes
                    ' Modified, which affects a later DataAdapter update or AcceptChanges call.
                    drRow.Item("MaintenanceAdditionalID") = guidMaintenanceAdditionalID
                End Using
                ' The connection closes here before disposal, as in the other connectionString
                ' overloads.
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The message names InsertAutoKeys, so the wrapped error shows which path failed.
            Throw New ApplicationException("clseaMaintenanceAdditional.InsertAutoKeys: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Inserts record to database table, using primary key value from <paramref name="drRow"/>.</summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)
        ' Unlike InsertAutoKeys, the key is taken from the row, so the caller must fill
        ' MaintenanceAdditionalID before calling.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            Using scConnection As New SqlConnection(gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The row's key is sent as it is; a DBNull key becomes NULL, which the insert
                    ' rejects if the column does not allow NULL.
                    scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow.Item("MaintenanceAdditionalID")
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")
                    ' The row is only read, never written, so drRow's values and RowState are the
                    ' same after the call as before it.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The connection closes here before disposal at End Using.
                scConnection.Close()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The wrapped message starts with the same prefix the Insert overloads use.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

#End Region 'Insert Method - connectionString

#Region " Insert Methods - scConnection "

    ''' <summary>Inserts record to database table.</summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal dtAdditionalDateTime As Nullable(Of DateTime), ByVal dtMaintenanceDateTime As Nullable(Of DateTime), ByVal decAssetID As Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As Nullable(Of Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String) As Guid
        ' Unlike the connectionString group, no connection is opened or closed here. scConnection
        ' must already be open, because ExecuteNonQuery throws InvalidOperationException on a
        ' closed connection, and it is still open for the caller afterwards.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            ' Primary key column is not auto-increment, assign it before insert.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid
            ' Only the command is disposed at End Using. No Transaction is set on it, so if the
            ' caller has begun a local transaction on scConnection, ExecuteNonQuery throws instead
            ' of joining that transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The GUID bound here is the same one returned at the end of the method.
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                If Not dtAdditionalDateTime.HasValue Then
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
                End If
                If Not dtMaintenanceDateTime.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
                End If
                If Not decAssetID.HasValue Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If
                ' An empty string is stored as is; only Nothing becomes NULL.
                If strAdditionalNote Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
                End If
                If Not guidAdditionalGroupID.HasValue Then
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
                End If
                If strAdditionalAction Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
                End If
                If strAdditionalAssignTo Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
                End If
                ' A failure here leaves the caller's connection open and usable; only this command
                ' is discarded.
                scCommand.ExecuteNonQuery()
            End Using
            ' The key is returned only when ExecuteNonQuery did not throw.
            Return guidMaintenanceAdditionalID
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The wrapped exception does not close or otherwise touch scConnection; cleaning up is
            ' left to the caller.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>Inserts record to database table.</summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidMaintenanceAdditionalID As Guid, ByVal dtAdditionalDateTime As Nullable(Of DateTime), ByVal dtMaintenanceDateTime As Nullable(Of DateTime), ByVal decAssetID As Nullable(Of Decimal), ByVal strAdditionalNote As String, ByVal guidAdditionalGroupID As Nullable(Of Guid), ByVal strAdditionalAction As String, ByVal strAdditionalAssignTo As String)
        ' This overload takes a caller-supplied key on a caller-owned connection, so several
        ' inserts can share one open connection instead of opening one per row.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' A GUID already stored fails the insert if the column is keyed, and the
                ' connection stays open for the caller to continue or roll back.
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                If Not dtAdditionalDateTime.HasValue Then
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
                End If
                If Not dtMaintenanceDateTime.HasValue Then
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
                End If
                If Not decAssetID.HasValue Then
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If
                If strAdditionalNote Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
                End If
                If Not guidAdditionalGroupID.HasValue Then
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
                End If
                If strAdditionalAction Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
                End If
                If strAdditionalAssignTo Is Nothing Then
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
                End If
                ' The affected-row count is discarded here as well; errors arrive only as
                ' exceptions.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Inserts record to database table, in case when database table's primary key column is auto-increment; initializes the key value of <paramref name="drRow"/> with new value.</summary>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
        ' This is the same flow as the connectionString InsertAutoKeys, but it runs on the
        ' caller's open connection.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            ' Primary key column is not auto-increment, assign it before insert.
            Dim guidMaintenanceAdditionalID As Guid = Guid.NewGuid
            ' As in the other overloads on a passed-in connection, no transaction is attached to
            ' the command.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID

                ' A DBNull in the row passes through as SQL NULL; a missing column name makes Item
                ' throw before anything is sent.
                scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")
                ' If this throws, the following write-back is skipped, so the row keeps its old
                ' key.
                scCommand.ExecuteNonQuery()
                ' The key is written back only after a successful insert, which marks an Unchanged
                ' row as Modified.
                drRow.Item("MaintenanceAdditionalID") = guidMaintenanceAdditionalID
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message names InsertAutoKeys, so the wrapped error shows which path failed.
            Throw New ApplicationException("clseaMaintenanceAdditional.InsertAutoKeys: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>Inserts record to database table, using primary key value from <paramref name="drRow"/>.</summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
        ' The key comes from drRow's MaintenanceAdditionalID column, and the row is only read.
        Try

            Dim strSQL As String = "INSERT INTO [" & "eaMaintenanceAdditional" & "] ([MaintenanceAdditionalID], [AdditionalDateTime], [MaintenanceDateTime], [AssetID], [AdditionalNote], [AdditionalGroupID], [AdditionalAction], [AdditionalAssignTo]) VALUES (@MaintenanceAdditionalID, @AdditionalDateTime, @MaintenanceDateTime, @AssetID, @AdditionalNote, @AdditionalGroupID, @AdditionalAction, @AdditionalAssignTo)"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' A DBNull key is sent as NULL and is rejected if the column does not allow NULL;
                ' a duplicate key fails the insert if the column is keyed.
                scCommand.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow.Item("MaintenanceAdditionalID")
                scCommand.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                scCommand.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                scCommand.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                scCommand.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                scCommand.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                scCommand.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")
                ' The caller's connection is still open after this call, whether the insert
                ' succeeds or fails.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The wrapped message uses the Insert prefix, with the original exception kept as
            ' InnerException.
            Throw New ApplicationException("clseaMaintenanceAdditional.Insert: Error inserting record to table ""eaMaintenanceAdditional"": " & ex.Message, ex)
        End Try
    End Sub

#End Region 'Insert Methods - scConnection 

#End Region 'Insert Methods

End Class
