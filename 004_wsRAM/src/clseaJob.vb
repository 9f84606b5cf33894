' Reads and writes rows of the eaJob table through ADO.NET, with each operation offered in three
' forms: plain ones open their own SqlConnection from ApplicationVariables.gConnectionString,
' scConnection ones run on a connection the caller owns, and stTransaction ones also enlist in the
' caller's transaction. Filtered reads turn each SqlParameter's name into a column to build the
' WHERE clause, Like forms use LIKE for string values, and Sort forms pass caller text through
' CheckOrderBy before appending it. Results come back as one DataRow, a DataTable, or a DataSet
' holding a table named eaJob, while the Lookup methods filter an already loaded DataTable in
' memory. Most methods wrap failures in an ApplicationException that names the method.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

''' <summary>
''' Holds no fields, and every member is Shared, so nothing is cached or carried from one call to
''' the next. Each read builds a fresh result object that reflects the table at the moment of the
''' call. Two calls never share a command or an adapter, and in the plain forms they never share a
''' connection either.
''' </summary>
Friend NotInheritable Class clseaJob

#Region "Database Interaction"

#Region "Insert Record"

    ''' <summary>
    ''' Insert a new record into table eaJob
    ''' </summary>
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Not suitable for tables with IDENTITY fields</remarks>
    Friend Shared Function Insert(ByVal dtJobDate As Nullable(Of System.DateTime), _
                                  ByVal strJobCode As String, _
                                  ByVal strJobNumber As String, _
                                  ByVal strJobDescription As String, _
                                  ByVal blnJobIsActive As Nullable(Of Boolean)) As Guid
        ' The Try spans the whole operation, so any failure while opening the connection, binding
        ' parameters or running the statement ends in one of the two Catch blocks below rather
        ' than escaping as a raw SqlException or InvalidOperationException.
        Try
            ' The statement names all six columns, JobID included, so this code always supplies
            ' the key rather than the database defaulting it. If the table gains a column that
            ' allows no NULL and has no default, this insert fails until that column and a
            ' matching parameter are added to the list.
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            ' The key is created on the client before the round trip. That is what lets the method
            ' hand the key back without a second query to read what the server stored.
            Dim guidJobID As Guid = System.Guid.NewGuid()
            ' Each call gets its own connection. The Using block disposes it, and so closes it,
            ' even when an exception leaves the block, so a failed insert does not leave a
            ' connection open.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' JobID is typed explicitly as UniqueIdentifier, so the Guid reaches the
                    ' server as that type instead of relying on inference from the value.
                    scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                    ' Each nullable argument is tested with HasValue because ADO.NET treats a
                    ' parameter whose Value is Nothing as not supplied rather than as NULL.
                    ' DBNull.Value is what makes the server store NULL. The same pattern repeats
                    ' for every column in every Insert and Update overload.
                    If Not dtJobDate.HasValue Then
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' Assigning the Nullable boxes the underlying DateTime. The parameter is
                        ' SqlDbType.DateTime, so a value outside that type's range, such as
                        ' DateTime.MinValue, is rejected when the command runs and arrives as the
                        ' wrapped ApplicationException.
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    End If

                    ' Strings are reference types, so the test is against Nothing. Only Nothing
                    ' becomes NULL; any other string, zero-length ones included, is sent as given.
                    If strJobCode Is Nothing Then
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        ' No Size is set on the NVarChar parameter, so ADO.NET takes the size from
                        ' the length of the value. Any length limit on the column is enforced by
                        ' the server, not here.
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                    End If

                    If strJobNumber Is Nothing Then
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                    End If

                    If strJobDescription Is Nothing Then
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                    End If

                    ' JobIsActive goes as a Bit: True is stored as 1, False as 0, and a Nullable
                    ' without a value becomes NULL. After this call the column can therefore hold
                    ' any of three states.
                    If Not blnJobIsActive.HasValue Then
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    End If

                    ' The affected-row count returned by ExecuteNonQuery is not used. Success is
                    ' judged only by the absence of an exception, such as a key or constraint
                    ' violation raised as SqlException.
                    scCommand.ExecuteNonQuery()
                End Using
                ' On the success path the connection is closed explicitly. On the failure path the
                ' surrounding Using performs the same close during disposal.
                scConnection.Close()
            End Using
            ' The key is returned only after ExecuteNonQuery has completed without error, so a
            ' caller that receives a Guid from this overload holds the key of a row the statement
            ' wrote.
            Return guidJobID
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Every other exception is replaced by an ApplicationException whose message names the
            ' method and table and appends the original message. The original is kept as
            ' InnerException, so a caller that needs the SqlException number must look there.
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' Insert

    ''' <summary>
    ''' Insert a new record into table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Sub Insert(ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' Does the same work as the overload above but takes the key from the caller instead of
        ' generating it. This lets a caller fix the JobID before the row exists and use it in
        ' other statements. Nothing here checks whether that key is already present; whatever
        ' constraint the table carries decides whether a duplicate fails.
        Try
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                    If Not dtJobDate.HasValue Then
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    End If

                    If strJobCode Is Nothing Then
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                    End If

                    If strJobNumber Is Nothing Then
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                    End If

                    If strJobDescription Is Nothing Then
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                    End If

                    If Not blnJobIsActive.HasValue Then
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    End If

                    ' Being a Sub, this overload reports success only by returning normally. The
                    ' caller already knows the key because it supplied it.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Insert

    ''' <summary>
    ''' Insert a new record into table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Not suitable for tables with IDENTITY fields</remarks>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                  ByVal dtJobDate As Nullable(Of System.DateTime), _
                                  ByVal strJobCode As String, _
                                  ByVal strJobNumber As String, _
                                  ByVal strJobDescription As String, _
                                  ByVal blnJobIsActive As Nullable(Of Boolean)) As Guid
        ' Works on the caller's connection and never opens or closes it, so the caller controls
        ' its lifetime and can run several statements on it. The connection must already be open,
        ' because ExecuteNonQuery raises InvalidOperationException on a closed connection; that
        ' error arrives wrapped like any other.
        Try
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            ' The key is generated before the command is built, as in the self-connecting
            ' overload, and returned at the end.
            Dim guidJobID As Guid = System.Guid.NewGuid()
            ' Only the command is disposed by this Using; the connection passed in stays open
            ' afterwards. No transaction is attached, so if the connection has a pending local
            ' transaction, SqlClient refuses the command and the stTransaction overload must be
            ' used instead.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                ' Runs as a statement of its own outside any transaction. If it fails, the row is
                ' simply not written, and statements the caller ran earlier on the same connection
                ' are not affected by this failure.
                scCommand.ExecuteNonQuery()
            End Using
            Return guidJobID
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' Insert

    ''' <summary>
    ''' Insert a new record into table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                             ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' Combines both variations: the caller supplies the open connection and the key. The
        ' method neither creates a Guid nor changes the connection's state.
        Try
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Insert

    ''' <summary>
    ''' Insert a new record into table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Not suitable for tables with IDENTITY fields</remarks>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                  ByVal stTransaction As SqlTransaction, _
                                  ByVal dtJobDate As Nullable(Of System.DateTime), _
                                  ByVal strJobCode As String, _
                                  ByVal strJobNumber As String, _
                                  ByVal strJobDescription As String, _
                                  ByVal blnJobIsActive As Nullable(Of Boolean)) As Guid
        ' Takes both a connection and a transaction begun on it, so the insert becomes part of the
        ' caller's unit of work. The row is kept only if the caller commits and is undone if the
        ' caller rolls back.
        Try
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            Dim guidJobID As Guid = System.Guid.NewGuid()
            ' The three-argument constructor sets the command's Transaction. SqlClient requires
            ' that transaction to belong to the same connection and to still be active; otherwise
            ' the command is refused when it runs.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                scCommand.ExecuteNonQuery()
            End Using
            ' The Guid is returned before the caller commits. Until the commit, other sessions
            ' reading at the default isolation level do not see the row, and after a rollback the
            ' returned key names no row at all.
            Return guidJobID
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' Insert

    ''' <summary>
    ''' Insert a new record into table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' The caller-keyed transactional insert: the key is known before the row is written, so it
        ' can be used in further statements inside the same transaction before the commit.
        Try
            Const strSQL As String = "INSERT INTO [eaJob] ([JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive]) VALUES (@JobID, @JobDate, @JobCode, @JobNumber, @JobDescription, @JobIsActive)"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                ' Nothing here calls Rollback when the statement fails. The exception propagates
                ' wrapped, and the caller decides what becomes of the transaction.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Insert: Error inserting record to table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Insert

#End Region ' Insert Record

#Region "Update Record"

    ''' <summary>
    ''' Update an existing record in table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' Rewrites every non-key column of the row whose JobID matches, so this is a full
        ' replacement rather than a partial edit: a Nothing string or a Nullable without a value
        ' sets that column to NULL. A caller that wants to change one column must pass the current
        ' values of the others, or use the ParamArray overload, which sets only the columns given.
        Try
            ' JobID appears only in the WHERE clause and is never assigned, so an update through
            ' this class cannot change a row's key.
            Const strSQL As String = "UPDATE [eaJob] SET [JobDate] = @JobDate, [JobCode] = @JobCode, [JobNumber] = @JobNumber, [JobDescription] = @JobDescription, [JobIsActive] = @JobIsActive WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                    If Not dtJobDate.HasValue Then
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    End If

                    If strJobCode Is Nothing Then
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                    End If

                    If strJobNumber Is Nothing Then
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                    End If

                    If strJobDescription Is Nothing Then
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                    End If

                    ' A Nullable without a value stores NULL in JobIsActive. ChangeStatus only
                    ' touches rows holding 1, so such a row stays NULL when ChangeStatus runs.
                    If Not blnJobIsActive.HasValue Then
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    End If

                    ' If no row has the given JobID, the statement affects zero rows and returns
                    ' normally. The count is not read, so the caller gets no signal that nothing
                    ' was updated.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Update an existing record in table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal guidJobID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)
        ' The SQL is assembled at run time from the arguments, so it is held in a variable rather
        ' than a constant.
        Dim strSQL As String
        ' Collects one 'column = @parameter' fragment per argument, in the order the arguments
        ' were passed.
        Dim alSet As New System.Collections.Generic.List(Of String)
        Try
            ' Each argument's ParameterName does double duty: without its leading '@' it names the
            ' column to set, and with it it is the placeholder for the value. A caller must
            ' therefore name each parameter after the real column.
            For Each scParam As SqlParameter In aspParams
                ' The check runs before any connection is opened, so a badly named parameter costs
                ' no round trip. The exception thrown here is caught by the general handler below
                ' and rethrown inside a second ApplicationException.
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Worked example: a parameter named '@JobCode' gives the fragment '[JobCode] =
                ' @JobCode'. TrimStart removes only leading '@' characters, and the brackets let
                ' through column names that need quoting.
                alSet.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next
            ' With the two parameters '@JobCode' and '@JobIsActive', this produces 'UPDATE [eaJob]
            ' SET [JobCode] = @JobCode, [JobIsActive] = @JobIsActive WHERE [JobID] = @JobID'. With
            ' no parameters the SET list is empty, the server rejects the statement, and the
            ' caller gets the wrapped error.
            strSQL = "UPDATE [eaJob] SET " & String.Join(", ", alSet.ToArray()) & " WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key parameter is created here from guidJobID, typed UniqueIdentifier,
                    ' and the caller's parameters are added after it.
                    scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
                    ' The caller's SqlParameter objects themselves are attached to this command,
                    ' so their SqlDbType, Size and Value are used exactly as the caller set them.
                    ' A parameter created without a type has its type inferred from its Value.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Update an existing record in table eaJob
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' The same full-row replacement as the first Update, run on the caller's open connection
        ' without a transaction. The connection is left open for further work, and a closed one
        ' makes the call fail with a wrapped InvalidOperationException.
        Try
            Const strSQL As String = "UPDATE [eaJob] SET [JobDate] = @JobDate, [JobCode] = @JobCode, [JobNumber] = @JobNumber, [JobDescription] = @JobDescription, [JobIsActive] = @JobIsActive WHERE [JobID] = @JobID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Update an existing record in table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidJobID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim alSet As New System.Collections.Generic.List(Of String)
        Try
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alSet.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next
            ' The string is built exactly as in the self-connecting ParamArray overload; only the
            ' connection source differs, so the same arguments always produce the same statement
            ' text.
            strSQL = "UPDATE [eaJob] SET " & String.Join(", ", alSet.ToArray()) & " WHERE [JobID] = @JobID"
            ' Runs on the caller's connection, which must already be open and must not have a
            ' pending local transaction, because no transaction is attached to this command.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Update an existing record in table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="dtJobDate"></param> 
    ''' <param name="strJobCode"></param> 
    ''' <param name="strJobNumber"></param> 
    ''' <param name="strJobDescription"></param> 
    ''' <param name="blnJobIsActive"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidJobID As Guid, _
                             ByVal dtJobDate As Nullable(Of System.DateTime), _
                             ByVal strJobCode As String, _
                             ByVal strJobNumber As String, _
                             ByVal strJobDescription As String, _
                             ByVal blnJobIsActive As Nullable(Of Boolean))
        ' Full-row update inside the caller's transaction. The new values are visible on the
        ' caller's connection at once and become durable only when the caller commits.
        Try
            Const strSQL As String = "UPDATE [eaJob] SET [JobDate] = @JobDate, [JobCode] = @JobCode, [JobNumber] = @JobNumber, [JobDescription] = @JobDescription, [JobIsActive] = @JobIsActive WHERE [JobID] = @JobID"
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID

                If Not dtJobDate.HasValue Then
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                End If

                If strJobCode Is Nothing Then
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobCode", SqlDbType.NVarChar).Value = strJobCode
                End If

                If strJobNumber Is Nothing Then
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobNumber", SqlDbType.NVarChar).Value = strJobNumber
                End If

                If strJobDescription Is Nothing Then
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobDescription", SqlDbType.NVarChar).Value = strJobDescription
                End If

                If Not blnJobIsActive.HasValue Then
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                End If

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

    ''' <summary>
    ''' Update an existing record in table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidJobID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)
        Dim strSQL As String
        Dim alSet As New System.Collections.Generic.List(Of String)
        Try
            For Each scParam As SqlParameter In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alSet.Add("[" & scParam.ParameterName.TrimStart("@"c) & "] = " & scParam.ParameterName)
            Next
            ' Builds the same partial SET list as the other ParamArray updates. Because it runs in
            ' the caller's transaction, a caller can change chosen columns of several jobs through
            ' repeated calls and commit all of them together.
            strSQL = "UPDATE [eaJob] SET " & String.Join(", ", alSet.ToArray()) & " WHERE [JobID] = @JobID"
            ' Bound to both the connection and the transaction. The caller's parameters follow the
            ' key parameter into the command's collection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.Add("@JobID", SqlDbType.UniqueIdentifier).Value = guidJobID
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Update: Error updating record in table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Update

#End Region ' Update Record

#Region "Get Data Row"
    ''' <summary>
    ''' Return a single row from table eaJob
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow() As DataRow
        ' Starts as Nothing, which is what the caller gets back when the table has no rows.
        Dim drReturn As DataRow = Nothing
        Try
            ' There is no WHERE and no ORDER BY, so every row of the table is loaded even though
            ' only one is returned. Which row comes first is whatever order the server returns,
            ' and SQL does not define that order without ORDER BY.
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The adapter runs the command through Fill. The connection is already open at
                    ' this point, so Fill leaves it open and the Close below shuts it.
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The DataTable is named eaJob, so the returned row's Table reports that
                        ' name.
                        Using dtData As New DataTable("eaJob")
                            ' Add data to table
                            sdaAdapter.Fill(dtData)

                            ' Get row from table
                            If dtData.Rows.Count > 0 Then
                                ' The first loaded row is taken. The row keeps its link to the
                                ' table that loaded it, so its columns stay readable by name, for
                                ' example drReturn("JobCode").
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            ' Holds one 'column = @parameter' condition per argument. The conditions are joined
            ' with AND, so a row must meet every one of them to match.
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' Every parameter is validated and turned into a condition before the connection is
            ' opened.
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so '@JobCode' becomes the column
                ' [JobCode]. The value itself never enters the SQL text and travels only as the
                ' parameter.
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' With zero arguments alWhere is empty, no WHERE is added, and the first row of the
            ' whole table comes back, as in the parameterless overload. The two arguments
            ' '@JobCode' and '@JobIsActive' give ' WHERE [JobCode] = @JobCode AND [JobIsActive] =
            ' @JobIsActive'.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same parameter objects whose names went into the SQL text are added to
                    ' the command, so every placeholder has a matching parameter by construction.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaJob")
                            ' Add data to table
                            sdaAdapter.Fill(dtData)

                            ' Get row from table
                            If dtData.Rows.Count > 0 Then
                                ' Only the first match is returned. If several rows meet the
                                ' conditions, the others are loaded and discarded, and which one
                                ' comes first is not defined because there is no ORDER BY.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' The operator is chosen per argument from the runtime type of its Value: a String
                ' gets LIKE, and anything else, such as numbers, Guids, Booleans, dates or DBNull,
                ' gets '='. The SqlDbType the caller declared plays no part in this choice.
                If TypeOf scParam.Value Is String Then
                    ' LIKE matches only through wildcards the caller puts in the value: '@JobCode'
                    ' with 'AB%' matches codes starting with AB, while 'AB' with no wildcard
                    ' matches only that exact text. The characters % and _ in a value act as
                    ' wildcards unless the caller escapes them.
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    ' A DBNull value compared with '=' does not match NULL columns under SQL
                    ' Server's default ANSI_NULLS setting, so a filter for NULL through these
                    ' methods returns no rows.
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaJob")
                            ' Add data to table
                            sdaAdapter.Fill(dtData)

                            ' Get row from table
                            If dtData.Rows.Count > 0 Then
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataRow(ByVal guidJobID As Guid) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' The key condition is fixed in the statement, so no building of conditions from names
            ' is needed.
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the parameter type from the value. A Guid becomes
                    ' UniqueIdentifier, the same type Insert and Update set explicitly.
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtData As New DataTable("eaJob")
                            ' Add data to table
                            sdaAdapter.Fill(dtData)

                            ' Get row from table
                            If dtData.Rows.Count > 0 Then
                                ' An unknown key loads zero rows, and the method returns Nothing
                                ' rather than throwing. Callers must test the result before
                                ' reading its columns.
                                drReturn = dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' The caller's connection is used as it is. If it is closed, SqlDataAdapter.Fill opens
            ' it for the fill and closes it again afterwards; if it is open, Fill leaves it open.
            ' Either way this method never closes it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            ' At this point the connection passed in is in the same open or closed state it had on
            ' entry.
            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' The WHERE clause is built as in the self-connecting filtered overload and is
            ' finished before the command exists.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Unlike the Insert and Update connection overloads, a closed connection works here,
            ' because Fill opens it itself.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE is chosen only for string values, as in the self-connecting GetDataRowLike,
                ' so a Guid filter such as '@JobID' still compares with '='.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            ' When every argument is a string, every condition is a LIKE. Mixed types give mixed
            ' operators within one AND list, for example '[JobCode] LIKE @JobCode AND
            ' [JobIsActive] = @JobIsActive'.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            ' Reads one row by key on the caller's connection. No transaction is attached, so on a
            ' connection with a pending local transaction SqlClient refuses the command, and the
            ' transaction overload must be used.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' With the transaction attached, the read runs in the same session as the caller's
            ' uncommitted work. Rows the caller has inserted or changed in that transaction are
            ' therefore already visible here.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The filtered read enlisted in the transaction. The WHERE text is built exactly as in
            ' the other exact-match overloads, and then the command takes both the connection and
            ' the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' The same type-driven choice between LIKE and '=' as in the other Like overloads.
                ' Here the read goes through the caller's transaction, so uncommitted changes made
                ' in it are matched too.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")

            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

    ''' <summary>
    ''' Return a single row from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidJobID As Guid) As DataRow
        Dim drReturn As DataRow = Nothing
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            ' Key lookup inside the transaction. A row inserted earlier in the same transaction
            ' through Insert is found here even before the commit.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New DataTable("eaJob")
                        ' Add data to table
                        sdaAdapter.Fill(dtData)

                        ' Get row from table
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

            Return drReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataRow: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataRow

#End Region ' Get Data Row

#Region "Get Data Table"
    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable() As DataTable
        ' Declared without a value. Every path that reaches Return has assigned it, and every
        ' other path leaves by an exception.
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' A new table is created on each call, inside the adapter's Using but not
                        ' disposed, because ownership passes to the caller with the return.
                        dtReturn = New DataTable("eaJob")
                        ' Fill adds the columns from the result's schema and then the rows, so an
                        ' empty eaJob table still yields a DataTable with its six columns and zero
                        ' rows rather than Nothing.
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        Dim dtReturn As DataTable
        Try
            ' CheckOrderBy runs while the string is built, before any connection is opened, so a
            ' rejected sort costs no round trip; its exception is caught below and rethrown with
            ' the GetDataTable prefix. 'JobCode DESC' gives '... FROM [eaJob] ORDER BY JobCode
            ' DESC', while Nothing or an empty string gives 'ORDER BY (SELECT NULL)', which leaves
            ' the order undefined.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' With zero arguments there is no WHERE, and the whole table comes back. Each further
            ' argument narrows the result with another AND condition.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Parameters are attached after the SQL text is final. Their names must match
                    ' the placeholders, which holds because both come from the same ParameterName.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' ORDER BY is appended only after the WHERE clause is complete, because SQL requires
            ' that order. For '@JobIsActive' with the sort 'JobDate DESC', the text ends '...
            ' WHERE [JobIsActive] = @JobIsActive ORDER BY JobDate DESC'.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Text arguments use LIKE and the rest use '='. Passing '%' as a string value
                ' matches every non-NULL value of that column, so such a filter narrows nothing
                ' except that rows where the column is NULL drop out.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The sort is validated and appended after the mixed LIKE and '=' conditions. A column
            ' name that passes the pattern but does not exist is reported by the server when Fill
            ' runs and reaches the caller wrapped.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTable(ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Returns a table rather than a single row, for callers that want a DataTable
                    ' even for a key lookup. An unknown key yields an empty table with columns,
                    ' never Nothing.
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            ' The sort is appended after the fixed key condition. The caller still has to supply
            ' it, and an empty one produces 'ORDER BY (SELECT NULL)'.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dtReturn = New DataTable("eaJob")
                        sdaAdapter.Fill(dtReturn)
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' Reads the whole table through the caller's connection. The connection keeps the
            ' state it had, because Fill returns a connection it opened to closed and never closes
            ' one that was already open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        Dim dtReturn As DataTable
        Try
            ' In these Sort overloads the sort text is the first argument and the connection the
            ' second, whereas in the non-sort overloads the connection comes first.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Filtered table on the caller's connection without a transaction. The caller may
            ' leave the connection closed, since Fill opens and closes it for this one read.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The sorted and filtered form on the caller's connection: '@JobCode' with the sort
            ' 'JobNumber' yields '... WHERE [JobCode] = @JobCode ORDER BY JobNumber'.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Strings are compared with LIKE on the caller's connection. Where the caller
                ' places '%' decides between prefix, suffix and contains matches, and a value with
                ' no wildcard matches only its exact text.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Mixed LIKE and '=' conditions, then the checked sort. The whole statement exists
            ' before the command is created on scConnection.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Key lookup returning a DataTable through the caller's connection. An unknown key
                ' yields zero rows, not an exception.
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            ' The sort text comes first, then the connection and the key; the ORDER BY follows the
            ' fixed key condition.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' Full-table read inside the caller's transaction. The adapter runs a command that
            ' already carries the transaction, so Fill needs nothing more to take part in it.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Sorted full read within the transaction. A sort rejected by CheckOrderBy throws
            ' before anything is sent, so this call sends nothing to the transaction in that case.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Exact-match read through the transaction. The caller's SqlParameter objects are
            ' added to this command, and the transaction must still be active, or the command is
            ' refused.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Filter, then sort, inside the transaction. The WHERE text is finished before
            ' CheckOrderBy is called, and both are in the statement before the command is bound.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE for strings and '=' otherwise, inside the transaction. With '@JobCode' set
                ' to 'A%' and '@JobIsActive' set to True, the clause is ' WHERE [JobCode] LIKE
                ' @JobCode AND [JobIsActive] = @JobIsActive'.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The sort goes after the mixed conditions, so the rows arrive already ordered when
            ' they land in the DataTable.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            ' Key lookup in the transaction, returning a DataTable. It sees a row inserted earlier
            ' in the same transaction before that row is committed.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTable

    ''' <summary>
    ''' Return a datatable from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidJobID As Guid) As DataTable
        Dim dtReturn As DataTable
        Try
            ' Key filter with the caller's checked sort, inside the transaction; the ORDER BY text
            ' follows the fixed WHERE.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dtReturn = New DataTable("eaJob")
                    sdaAdapter.Fill(dtReturn)
                End Using
            End Using
            Return dtReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataTable: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataTableSort

#End Region ' Get Data Table

#Region "Get Data Set"
    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Each call builds a fresh DataSet that the caller owns; it is returned,
                        ' not disposed.
                        dsReturn = New DataSet()
                        ' Fill with a table name creates a DataTable called eaJob inside the
                        ' DataSet and loads it, so callers reach the rows as
                        ' dsReturn.Tables("eaJob"). With an empty result the table still exists,
                        ' with its columns.
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Dim dsReturn As DataSet
        Try
            ' The DataSet form of the sorted read, with the same ORDER BY handling and the same
            ' early rejection of a sort that fails CheckOrderBy as GetDataTableSort; only the
            ' container differs.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' Exact-match filter into a DataSet. For '@JobNumber' and '@JobCode' the clause is '
            ' WHERE [JobNumber] = @JobNumber AND [JobCode] = @JobCode', and the conditions appear
            ' in the order the arguments were passed.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' WHERE first, ORDER BY second, then one Fill into the table named eaJob; the rows in
            ' the DataSet keep the order the server produced.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE applies to string values only. A string value with '%' at both ends, such
                ' as '%ABC%', matches the text anywhere in the column.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The sort is appended after the mixed conditions. An invalid sort and an invalid
            ' parameter name both fail before the connection opens, because the string is fully
            ' built first.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataSet(ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Key lookup returning a DataSet. For an unknown key,
                    ' dsReturn.Tables("eaJob").Rows.Count is 0; otherwise it is the number of rows
                    ' with that JobID.
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Key filter plus caller sort. The sort text passes CheckOrderBy before the connection
            ' string is even read.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetRecord(ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Runs the same statement, with the same parameter and result shape, as
            ' GetDataSet(guidJobID). The two differ only in the method name carried by the wrapped
            ' error message.
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Builds its WHERE clause exactly as GetDataSet with parameters does, so the two
                ' return the same data for the same arguments.
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob
    ''' </summary>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' Mirrors GetDataSetLike: string values go to LIKE, all others to '=', and the
                ' result is a DataSet holding one table named eaJob.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        dsReturn = New DataSet()
                        sdaAdapter.Fill(dsReturn, "eaJob")
                    End Using
                End Using
                scConnection.Close()
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' Caller's connection, no filter: the whole table goes into a new DataSet, and the
            ' connection is in the same open or closed state after the call as before it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet
        Try
            ' The sort text comes first and the connection second in the argument list. The
            ' statement, sort included, is finished before the command is created on the caller's
            ' connection.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Filtered DataSet on the caller's connection. Because Fill opens a closed connection
            ' itself, this read also works on a connection the caller has not opened yet.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The ORDER BY text is validated after the WHERE clause is built and appended last. A
            ' sort such as '[JobDate] DESC, JobCode' passes and appears in the statement exactly
            ' as written.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE or '=' is chosen per argument on the caller's connection: a boxed Boolean
                ' value for '@JobIsActive' gets '=', and a String for '@JobDescription' gets LIKE.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The sort is appended after the LIKE conditions, and the statement then runs once
            ' through Fill on the caller's connection.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Key lookup on the caller's connection without a transaction. AddWithValue infers
                ' the type, turning the Guid into a UniqueIdentifier parameter.
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Key filter and sort on the caller's connection. The sort text follows the fixed
            ' WHERE and is limited by CheckOrderBy to names, each with an optional ASC or DESC.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The same statement as GetDataSet(scConnection, guidJobID); only the name in the
                ' error message differs.
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' Exact-match conditions are built from the arguments and run on the caller's
            ' connection. Zero arguments return the whole table in the DataSet.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' On the caller's connection, the choice between LIKE and '=' follows each value's
                ' runtime type, not its SqlDbType.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            ' Whole-table read through the caller's transaction. Even before the commit, the
            ' DataSet includes rows the transaction has inserted and leaves out rows it has
            ' deleted.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Sorted full read inside the transaction; the sort check happens before the command
            ' is created.
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' Filtered DataSet inside the caller's transaction. The transaction must belong to
            ' scConnection, or the command is refused when Fill runs.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' The WHERE and ORDER BY clauses are appended in that order, and then the command is
            ' bound to both the connection and the transaction.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSetSort

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE for strings inside the transaction, so uncommitted text written earlier in
                ' it is matched as well.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            ' After the LIKE and '=' conditions, the validated sort closes the statement. An empty
            ' sort gives a constant expression, leaving the order to the server.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            ' Key lookup in the transaction, returned as a DataSet with one table named eaJob.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetDataSet: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetDataSet

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks>Intended for tables with IDENTITY fields</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidJobID As Guid) As DataSet
        Dim dsReturn As DataSet
        Try
            Const strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob] WHERE [JobID] = @JobID"
            ' Transactional GetRecord: same statement and result as the transactional GetDataSet
            ' by key.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, exact match</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
            Next
            ' Exact-match filtered read in the transaction. By the name-to-column rule,
            ' '@JobIsActive' filters the JobIsActive column.
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

    ''' <summary>
    ''' Return a dataset with table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks>Parameterized filtering, text field filtered by "LIKE" match</remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet
        Try
            ' Get WHERE clause
            Dim scParam As SqlParameter
            Dim alWhere As New System.Collections.Generic.List(Of String)

            ' Start with basic SQL statement and append (Where statement)
            Dim strSQL As String = "SELECT [JobID], [JobDate], [JobCode], [JobNumber], [JobDescription], [JobIsActive] FROM [eaJob]"
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' LIKE or '=' per value type, read through the transaction. The resulting DataSet
                ' is a disconnected copy and does not change if the table changes afterwards.
                If TypeOf scParam.Value Is String Then
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] LIKE " & scParam.ParameterName)
                Else
                    alWhere.Add("[" & scParam.ParameterName.Trim("@"c) & "] = " & scParam.ParameterName)
                End If
            Next
            If alWhere.Count > 0 Then strSQL &= " WHERE " & Join(alWhere.ToArray(), " AND ")
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    dsReturn = New DataSet()
                    sdaAdapter.Fill(dsReturn, "eaJob")
                End Using
            End Using
            Return dsReturn
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.GetRecord: Error retrieving data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Function ' GetRecord

#End Region ' Get Data Set

#Region "Delete"
    ''' <summary>
    ''' Delete an existing record from table eaJob
    ''' </summary>
    ''' <param name="guidJobID"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Delete(ByVal guidJobID As Guid)
        ' Removes rows with the given JobID using a connection of its own. This statement touches
        ' no other table.
        Try
            Const strSQL As String = "DELETE FROM [eaJob] WHERE [JobID] = @JobID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers UniqueIdentifier from the Guid, the same type the key is
                    ' given when rows are inserted.
                    scCommand.Parameters.AddWithValue("@JobID", guidJobID)

                    ' A JobID that matches no row deletes nothing, and the method returns
                    ' normally, since the affected count is not read. A database constraint that
                    ' refuses the delete surfaces as the wrapped ApplicationException.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Delete: Error deleting data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Delete

    ''' <summary>
    ''' Delete an existing record from table eaJob, passing an existing connection
    ''' </summary>
    ''' <param name="scConnection"></param>
    ''' <param name="guidJobID"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                             ByVal guidJobID As Guid)
        Try
            Const strSQL As String = "DELETE FROM [eaJob] WHERE [JobID] = @JobID"
            ' Runs on the caller's connection, which must be open, because ExecuteNonQuery does
            ' not open it, and must carry no pending local transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Delete: Error deleting data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Delete

    ''' <summary>
    ''' Delete an existing record from table eaJob, passing an existing connection and transaction
    ''' </summary>
    ''' <param name="scConnection"></param> 
    ''' <param name="stTransaction"></param> 
    ''' <param name="guidJobID"></param> 
    ''' <remarks></remarks>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidJobID As Guid)
        Try
            Const strSQL As String = "DELETE FROM [eaJob] WHERE [JobID] = @JobID"
            ' Inside the caller's transaction a rollback undoes the delete. Until the commit,
            ' reads through the transaction overloads using the same transaction no longer see the
            ' row.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@JobID", guidJobID)

                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.Delete: Error deleting data from table ""eaJob"": " & ex.Message, ex)
        End Try
    End Sub ' Delete

#End Region ' Delete

#Region "GetDataRowFromTable"

    ''' <summary>
    ''' Return a row from a table
    ''' </summary>
    ''' <param name="dtTable"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks></remarks>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, _
                                                 ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Filters rows already held in memory instead of querying the server. The SqlParameter
        ' serves only as a name-and-value pair here; neither its SqlDbType nor any connection is
        ' involved.
        Dim drReturn As DataRow
        ' Collects one DataTable filter expression per argument; they are later joined with AND.
        Dim alCriteria As New System.Collections.Generic.List(Of String)

        Try
            Dim scParam As SqlParameter
            Dim drSelect() As DataRow
            ' Each argument becomes 'column = literal' in DataTable.Select's expression syntax.
            ' Unlike in the SQL methods, the value is written into the filter text, so it must be
            ' formatted and quoted according to its type.
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                ' The branches are tried in order: String, Boolean, Date, then any numeric value.
                ' The first type that fits decides the format of the literal.
                If TypeOf scParam.Value Is String Then
                    ' Single quotes in the value are doubled so the literal stays intact:
                    ' '@JobCode' with the value AB'C gives JobCode = 'AB''C'. Substring(1) drops
                    ' exactly one leading '@', and the column name is written without brackets.
                    alCriteria.Add(scParam.ParameterName.Substring(1) & " = '" & _
                                    CStr(scParam.Value).Replace("'", "''") & _
                                    "'")
                ElseIf TypeOf scParam.Value Is Boolean Then
                    ' A Boolean is concatenated as text, so True gives JobIsActive = 'True'. The
                    ' expression engine converts that string to the column's Boolean type when
                    ' comparing.
                    alCriteria.Add(scParam.ParameterName.Substring(1) & " = '" & _
                                    CBool(scParam.Value) & _
                                    "'")
                ElseIf TypeOf scParam.Value Is Date Then
                    ' Dates are formatted with the invariant culture's date pattern inside #
                    ' delimiters, the form DataTable expressions read as a date literal. The
                    ' result therefore does not depend on the current thread's culture.
                    alCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                                scParam.ParameterName.Substring(1) & " = #{0}#", _
                                                scParam.Value _
                                                ))
                ElseIf IsNumeric(scParam.Value) Then
                    ' IsNumeric accepts numeric values such as Integer or Decimal. The invariant
                    ' number format keeps the decimal separator a point, so 2.5 is written as 2.5
                    ' even where the current culture uses a comma.
                    alCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                                scParam.ParameterName.Substring(1) & " = {0}", _
                                                scParam.Value _
                                                ))
                Else
                    ' Any other type, a Guid among them, stops the lookup with an error that names
                    ' the type and the column, so JobID cannot be used as a criterion in this
                    ' method.
                    Throw New System.ApplicationException("Cannot select by data type '" & scParam.Value.GetType().ToString() & _
                                                            "' on field [" & scParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no arguments the joined criteria form an empty string. DataTable.Select with an
            ' empty filter returns every row, so the first row of the table is returned.
            drSelect = dtTable.Select(String.Join(" AND ", alCriteria.ToArray()))
            ' When no row matches, the caller gets Nothing rather than an error.
            If drSelect Is Nothing OrElse drSelect.Length = 0 Then
                Return Nothing
            End If
            ' When several rows match, the first element of Select's result is taken, so a caller
            ' that needs one particular row must pass enough criteria to single it out.
            drReturn = drSelect(0)
        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.LookupDataRowFromTable: Error filtering data in table ""eaJob"": " & ex.Message, ex)
        End Try
        ' Reached only after a match: failures have already left through the Catch blocks, and a
        ' miss through the early Return.
        Return drReturn
    End Function ' LookupDataRowFromTable

    ''' <summary>
    ''' Return the matching rows from a table
    ''' </summary>
    ''' <param name="dtTable"></param> 
    ''' <param name="aspParams"></param> 
    ''' <remarks></remarks>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, _
                                                    ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Dim alCriteria As New System.Collections.Generic.List(Of String)
        Dim scParam As SqlParameter
        Dim drSelect() As DataRow
        Dim drItem As DataRow
        Dim drReturn As DataTable

        Try
            ' Clone copies the columns, constraints and table name but no rows, so the result has
            ' the same shape as dtTable and starts empty.
            drReturn = dtTable.Clone()
            ' The criteria are built exactly as in LookupDataRowFromTable; the two methods differ
            ' only in returning all matches instead of the first.
            For Each scParam In aspParams
                If Not scParam.ParameterName.StartsWith("@") Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                End If
                If TypeOf scParam.Value Is String Then
                    alCriteria.Add(scParam.ParameterName.Substring(1) & " = '" & _
                                    CStr(scParam.Value).Replace("'", "''") & _
                                    "'")
                ElseIf TypeOf scParam.Value Is Boolean Then
                    alCriteria.Add(scParam.ParameterName.Substring(1) & " = '" & _
                                    CBool(scParam.Value) & _
                                    "'")
                ElseIf TypeOf scParam.Value Is Date Then
                    alCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                                                scParam.ParameterName.Substring(1) & " = #{0}#", _
                                                scParam.Value _
                                                ))
                ElseIf IsNumeric(scParam.Value) Then
                    alCriteria.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                                                scParam.ParameterName.Substring(1) & " = {0}", _
                                                scParam.Value _
                                                ))
                Else
                    Throw New System.ApplicationException("Cannot select by data type '" & scParam.Value.GetType().ToString() & _
                                                            "' on field [" & scParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Select evaluates the AND-joined expression against dtTable's current rows. Zero
            ' arguments select every row, so the result is then a full copy.
            drSelect = dtTable.Select(String.Join(" AND ", alCriteria.ToArray()))
            If Not drSelect Is Nothing Then
                For Each drItem In drSelect
                    ' ImportRow copies each row's values and its RowState into the clone, so
                    ' editing a returned row does not change the source table, and rows that were
                    ' Added or Modified there keep that state here.
                    drReturn.ImportRow(drItem)
                Next
            End If

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaJob.LookupDataTableFromTable: Error filtering data in table ""eaJob"": " & ex.Message, ex)
        End Try
        ' When nothing matches, the empty clone is returned, never Nothing, so callers can test
        ' Rows.Count.
        Return drReturn
    End Function ' LookupDataTableFromTable

#End Region ' GetDataRowFromTable

#End Region ' Database Interaction

#Region "Specified SQL Routines"
    ''' <summary>
    ''' Reads the JobDescription of one job on a connection of its own and returns it as a String.
    ''' There is no Try here, so connection and SQL errors reach the caller as a raw SqlException
    ''' rather than the ApplicationException used elsewhere in the class.
    ''' </summary>
    Friend Shared Function GetDescription(ByVal guidJobID As Guid) As String
        Dim strSQL As String = "SELECT JobDescription FROM eaJob WHERE (JobID = @JobID)"
        Dim strReturn As String = Nothing
        Dim dr As SqlDataReader
        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            ' The command is created before the connection opens; only execution needs an open
            ' connection.
            Dim cmd As New SqlCommand(strSQL, cnn)
            cnn.Open()
            ' AddWithValue infers UniqueIdentifier from the Guid, and the same value is then
            ' assigned to Value again, so the parameter ends up holding guidJobID.
            cmd.Parameters.AddWithValue("@JobID", guidJobID).Value = guidJobID
            ' A reader is used rather than an adapter because only one column is wanted.
            dr = cmd.ExecuteReader()
            Do While dr.Read
                ' Each row read overwrites the result, so if several rows matched, the last one
                ' read wins. A NULL description becomes Nothing, and no match leaves the initial
                ' Nothing.
                strReturn = If(dr.IsDBNull(0), Nothing, CStr(dr(0)))
            Loop
            dr.Close()
            cnn.Close()
        End Using
        ' A result of Nothing therefore means either that no row matched or that the description
        ' is NULL; the return value alone does not tell these apart.
        Return strReturn
    End Function 'GetDescription


    ''' <summary>
    ''' Marks every active job inactive in one statement on the caller's connection, which must
    ''' already be open. No job key is taken, so the change applies across the whole table.
    ''' </summary>
    Friend Shared Sub ChangeStatus(ByVal cnn As SqlConnection)
        ' Only rows with JobIsActive = 1 are touched. Rows already at 0 keep their state, and rows
        ' holding NULL stay NULL, because NULL = 1 is not true.
        Dim strSQL As String = "UPDATE eaJob SET JobIsActive = 0 WHERE(JobIsActive = 1)"
        Using cmd As New SqlCommand(strSQL, cnn)
            ' There is no Try and no transaction: a SQL error reaches the caller unwrapped, and on
            ' a connection with a pending local transaction SqlClient refuses the command.
            cmd.ExecuteNonQuery()
        End Using
    End Sub ' ChangeStatus

    ''' <summary>
    ''' Looks up a JobID from a job number on the caller's open connection and returns it; the
    ''' function's own name serves as the result variable.
    ''' </summary>
    Friend Shared Function GetID(ByVal cnn As SqlConnection, ByVal strJobNumber As String) As Guid
        Dim strSQL As String
        ' Assigning Nothing to the Guid result gives it Guid's default value, which is returned
        ' unchanged when no row matches.
        GetID = Nothing
        Dim dr As SqlDataReader
        ' Uses LIKE rather than '=', so % and _ in strJobNumber act as wildcards: '12%' matches
        ' every job number starting with 12, and a value without wildcards matches only its exact
        ' text.
        strSQL = "SELECT JobID FROM eaJob WHERE (JobNumber LIKE @JobNumber)"
        Dim cmd As New SqlCommand(strSQL, cnn)
        ' AddWithValue sets the value and infers NVarChar from the string; the value is then
        ' assigned once more.
        cmd.Parameters.AddWithValue("@JobNumber", strJobNumber).Value = strJobNumber
        dr = cmd.ExecuteReader()
        Do While dr.Read
            ' Every matching row overwrites the result, so with several matches the JobID of the
            ' last row read is returned, and the order of those rows is not defined without ORDER
            ' BY.
            GetID = CType(dr(0), Guid)
        Loop
        ' Closing the reader frees the caller's connection for its next command, since a
        ' connection allows only one open reader by default. The connection itself stays open,
        ' because the caller owns it.
        dr.Close()
    End Function 'GetID

#End Region ' Specified SQL Routines

#Region "Helpers"
    ''' <summary>
    ''' Reject a sort clause that holds anything but column names, brackets, commas, dots and spaces
    ''' </summary>
    ''' <param name="strOrderBy"></param> 
    ''' <remarks></remarks>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The pattern allows only a comma-separated list of column names, each with an optional ASC
        ' or DESC.
        ' "[JobDate] DESC, JobCode" passes, but any quote, semicolon, dash or parenthesis is
        ' refused. Column names are not checked against the table, so an unknown name gets through
        ' here and is rejected by SQL Server when the query runs.
        If Not String.IsNullOrEmpty(strOrderBy) AndAlso Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' Thrown inside every caller's Try, so the message reaches the application wrapped in
            ' a second ApplicationException whose prefix names the calling method.
            Throw New System.ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' Nothing or an empty string passes the check and comes back as a constant sort
        ' expression, because every caller appends the result straight after "ORDER BY ".
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' Text that passes is returned unchanged, with its spacing, brackets and letter case, so '
        ' [JobDate]  desc ' is appended to the statement exactly as given.
        Return strOrderBy
    End Function ' CheckOrderBy
#End Region ' Helpers

End Class ' clseaJob
