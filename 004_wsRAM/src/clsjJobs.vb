Imports System.Data.SqlClient

''' <summary>
''' Class for manipulating table jJobs
''' </summary>
Friend NotInheritable Class clsjJobs

    ''' <summary>
    ''' Checks that an ORDER BY clause holds only column names, brackets, commas, dots and sort keywords
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to check</param>
    ''' <remarks>Returns the clause unchanged</remarks>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' The pattern allows only a comma-separated list of column names, each with an optional ASC
        ' or DESC.
        ' "[JobDate] DESC, JobNumber" passes. Anything with ';', quotes, '-', '(' or '=' throws
        ' before any SQL is built. Nothing and blank text come back as a constant sort.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' Callers concatenate this right after "ORDER BY ".
        Return strOrderBy
    End Function

#Region " Create "
    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    ''' <remarks>Returns the ID of the new record</remarks>
    Friend Shared Overloads Function Insert(ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal) As Decimal

        ' Inserts without JobID and returns the new JobID from SELECT @@Identity. @@Identity
        ' belongs to the session, so it must run on the same open connection as the insert, before
        ' that connection is closed. ExecuteScalar returns DBNull when no identity exists on the
        ' connection; CDec then throws, and the catch below wraps that error.
        Try

            ' Build insert statement
            Dim strSQL As String = "INSERT INTO [jJobs] ([JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID)"

            ' Each call opens and disposes its own connection, so the insert and the @@Identity
            ' read share one session and nothing else runs on it between them.
            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute insert query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                    ' SqlDbType.DateTime accepts only dates from 1753-01-01 to 9999-12-31. An
                    ' unset Date (its default, year 1) fails at ExecuteNonQuery.
                    cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    ' A Nothing string leaves the parameter without a value, and SQL Server
                    ' rejects the statement as missing @JobDescription. The same applies to
                    ' @JobNumber. No size is given, so the length is taken from the value itself.
                    cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                    ' A Decimal cannot be Nothing, so CompanyID always receives a number; 0 is
                    ' stored as 0, not NULL.
                    cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                    ' Insert record
                    cmdData.ExecuteNonQuery()

                End Using

                ' Get record ID of inserted record
                Using cmdData As New SqlClient.SqlCommand("SELECT @@Identity", cnData)

                    ' Get record ID
                    Insert = CDec(cmdData.ExecuteScalar())

                End Using

                ' Disposal at End Using closes the connection anyway. If an exception skips this
                ' line, the connection is still closed.
                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so it is not wrapped in
            ' ApplicationException below. The runtime raises it again at the end of any catch, so
            ' wrapping would only change its type.
            Throw
        Catch ex As Exception
            ' Every failure, including SQL errors, reaches callers as ApplicationException. The
            ' original error stays in InnerException, and its message is appended to the text.
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Insert(ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' JobID comes from the caller and is inserted as given, so no identity value is read back.
        ' A JobID that already exists makes the insert fail, and that error is wrapped below.
        Try

            ' Build insert statement
            Dim strSQL As String = "SET IDENTITY_INSERT [jJobs] ON; INSERT INTO [jJobs] ([JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobID, " & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID); SET IDENTITY_INSERT [jJobs] OFF"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute insert query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                    cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                    cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                    cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                    ' Insert record
                    cmdData.ExecuteNonQuery()

                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    ''' <remarks>Returns the ID of the new record</remarks>
    Friend Shared Overloads Function Insert(ByVal scConnection As SqlConnection, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal) As Decimal

        ' scConnection must already be open; ExecuteNonQuery throws on a closed one. This method
        ' neither opens nor closes it, so the caller owns its lifetime. If the connection has a
        ' pending transaction, these commands throw unless the transaction overload is used. The
        ' @@Identity read runs on scConnection for the same session reason as in the overload that
        ' opens its own connection.
        Try

            ' Build insert statement
            Dim strSQL As String = "INSERT INTO [jJobs] ([JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID)"

            ' Create command to execute insert query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Insert record
                cmdData.ExecuteNonQuery()

            End Using

            ' Get record ID of inserted record
            Using cmdData As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)

                ' Get record ID
                Insert = CDec(cmdData.ExecuteScalar())

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Insert(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' Same as the caller-supplied JobID insert, but run on the caller's open connection, which
        ' this method leaves open.
        Try

            ' Build insert statement
            Dim strSQL As String = "INSERT INTO [jJobs] ([JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobID, " & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID)"

            ' Create command to execute insert query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Insert record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    ''' <remarks>Returns the ID of the new record</remarks>
    Friend Shared Overloads Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal) As Decimal

        ' Both commands carry stTransaction, which must belong to scConnection. SqlClient refuses
        ' to run a command without it on a connection with a pending transaction. If the
        ' transaction is later rolled back, the row disappears, but the identity value returned
        ' here is not issued again.
        Try

            ' Build insert statement
            Dim strSQL As String = "INSERT INTO [jJobs] ([JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID)"

            ' Create command to execute insert query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Insert record
                cmdData.ExecuteNonQuery()

            End Using

            ' Get record ID of inserted record
            Using cmdData As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' Get record ID
                Insert = CDec(cmdData.ExecuteScalar())

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Creates a new record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' Caller-supplied JobID insert inside stTransaction. The row becomes permanent only when
        ' the caller commits.
        Try

            ' Build insert statement
            Dim strSQL As String = "INSERT INTO [jJobs] ([JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID]) VALUES (" & _
                "@JobID, " & _
                "@JobNumber, " & _
                "@JobDate, " & _
                "@JobIsActive, " & _
                "@JobDescription, " & _
                "@CompanyID)"

            ' Create command to execute insert query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Insert record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Insert: Error inserting record to table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

#Region " Update "
    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Update(ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' Overwrites all five non-key columns of the row with this JobID. A JobID that matches no
        ' row changes nothing and raises no error, because the affected-row count is not checked.
        ' The same Nothing-string and DateTime-range rules as Insert apply to the values.
        Try

            ' Build update statement
            Dim strSQL As String = "UPDATE [jJobs] SET " & _
                "[JobNumber] = @JobNumber, " & _
                "[JobDate] = @JobDate, " & _
                "[JobIsActive] = @JobIsActive, " & _
                "[JobDescription] = @JobDescription, " & _
                "[CompanyID] = @CompanyID " & _
                "WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute update query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                    cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                    cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                    cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                    cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                    cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                    ' Update record
                    cmdData.ExecuteNonQuery()

                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="aspParams">A collection of parameters in the form of " [ParameterName] = @ParameterName"</param>
    Friend Shared Overloads Sub Update(ByVal decJobID As Decimal, ByVal ParamArray aspParams() As SqlParameter)

        ' Sets only the columns named by the parameters. "@JobDate" becomes "[JobDate] =
        ' @JobDate", so every parameter name must be '@' plus an exact column name.
        Dim strSQL As String
        Dim slsFields As New List(Of String)

        ' With no parameters the SET list is empty, and the server rejects "UPDATE [jJobs] SET
        ' WHERE ...". A parameter named @JobID would clash with the key parameter added below.
        Try
            ' Build array of field = @parameter strings
            For Each spParam As SqlParameter In aspParams
                ' The name is checked before it is used to build SQL text, so a name without '@'
                ' stops the whole update before anything runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@'. The full name, '@' included, is kept on the
                ' right-hand side so it matches the parameter added to the command.
                slsFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Build update statement
            strSQL = "UPDATE [jJobs] SET " & String.Join(", ", slsFields.ToArray) & " WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute update query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID

                    ' Add other parameters
                    cmdData.Parameters.AddRange(aspParams)

                    ' Update record
                    cmdData.ExecuteNonQuery()

                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' Full-row update on the caller's open connection. ExecuteNonQuery throws if the
        ' connection is closed or has a pending transaction not passed here.
        Try

            ' Build update statement
            Dim strSQL As String = "UPDATE [jJobs] SET " & _
                "[JobNumber] = @JobNumber, " & _
                "[JobDate] = @JobDate, " & _
                "[JobIsActive] = @JobIsActive, " & _
                "[JobDescription] = @JobDescription, " & _
                "[CompanyID] = @CompanyID " & _
                "WHERE [JobID] = @JobID"

            ' Create command to execute update query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Update record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="aspParams">A collection of parameters in the form of " [ParameterName] = @ParameterName"</param>
    Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal, ByVal ParamArray aspParams() As SqlParameter)

        ' Partial update on the caller's open connection, with the same naming rules as the
        ' ParamArray Update that opens its own connection.
        Dim strSQL As String
        Dim slsFields As New List(Of String)

        ' The caller's SqlParameter objects are attached to this command and stay attached after
        ' it is disposed. Passing the same objects to another call throws, because a parameter can
        ' belong to only one collection, so build new ones for each call.
        Try
            ' Build array of field = @parameter strings
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slsFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Build update statement
            strSQL = "UPDATE [jJobs] SET " & String.Join(", ", slsFields.ToArray) & " WHERE [JobID] = @JobID"

            ' Create command to execute update query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID

                ' Add other parameters
                cmdData.Parameters.AddRange(aspParams)

                ' Update record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">Value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="strJobNumber">Value for field [JobNumber] (null = False, primary_key = True, max_size = 20)</param>
    ''' <param name="dtJobDate">Value for field [JobDate] (null = True, primary_key = False)</param>
    ''' <param name="blnJobIsActive">Value for field [JobIsActive] (null = True, primary_key = False)</param>
    ''' <param name="strJobDescription">Value for field [JobDescription] (null = True, primary_key = False, max_size = 50)</param>
    ''' <param name="decCompanyID">Value for field [CompanyID] (null = True, primary_key = False)</param>
    Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal, ByVal strJobNumber As String, ByVal dtJobDate As Date, ByVal blnJobIsActive As Boolean, ByVal strJobDescription As String, ByVal decCompanyID As Decimal)

        ' Full-row update inside stTransaction; other sessions do not see the change until the
        ' caller commits.
        Try

            ' Build update statement
            Dim strSQL As String = "UPDATE [jJobs] SET " & _
                "[JobNumber] = @JobNumber, " & _
                "[JobDate] = @JobDate, " & _
                "[JobIsActive] = @JobIsActive, " & _
                "[JobDescription] = @JobDescription, " & _
                "[CompanyID] = @CompanyID " & _
                "WHERE [JobID] = @JobID"

            ' Create command to execute update query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID
                cmdData.Parameters.Add("@JobNumber", SqlDbType.VarChar).Value = strJobNumber
                cmdData.Parameters.Add("@JobDate", SqlDbType.DateTime).Value = dtJobDate
                cmdData.Parameters.Add("@JobIsActive", SqlDbType.Bit).Value = blnJobIsActive
                cmdData.Parameters.Add("@JobDescription", SqlDbType.VarChar).Value = strJobDescription
                cmdData.Parameters.Add("@CompanyID", SqlDbType.Decimal).Value = decCompanyID

                ' Update record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


    ''' <summary>
    ''' Updates an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="aspParams">A collection of parameters in the form of " [ParameterName] = @ParameterName"</param>
    Friend Shared Overloads Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal, ByVal ParamArray aspParams() As SqlParameter)

        ' Partial update inside stTransaction, with the same naming rules and one-use parameter
        ' objects as the other ParamArray updates.
        Dim strSQL As String
        Dim slsFields As New List(Of String)

        Try
            ' Build array of field = @parameter strings
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                slsFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            ' Build update statement
            strSQL = "UPDATE [jJobs] SET " & String.Join(", ", slsFields.ToArray) & " WHERE [JobID] = @JobID"

            ' Create command to execute update query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.Add("@JobID", SqlDbType.Decimal).Value = decJobID

                ' Add other parameters
                cmdData.Parameters.AddRange(aspParams)

                ' Update record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Update: Error updating record in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub


#End Region

#Region " GetDataRow "
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow() As DataRow

        ' This Nothing is the result when the table is empty. Falling out of the Using blocks
        ' returns the function variable unchanged.
        GetDataRow = Nothing

        ' Loads every row and returns the first. Without ORDER BY, "first" is whichever row the
        ' server sends first, which is not fixed.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)
                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        Using dtData = New DataTable("jJobs")

                            ' Get data table
                            daData.Fill(dtData)

                            ' Return first DataRow found
                            If dtData.Rows.Count > 0 Then
                                ' Returning here disposes the table, adapter, command and
                                ' connection on the way out; the caller receives only the row.
                                Return dtData.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                ' This line is skipped when a row was returned above; disposal at End Using closes
                ' the connection in that case.
                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        GetDataRow = Nothing

        ' Conditions are joined with AND and compared with '='. With no parameters there is no
        ' WHERE, so the first row of the whole table is returned. A DBNull value gives "= NULL",
        ' which matches no row under the default ANSI_NULLS setting.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends, so "@JobNumber" becomes the column JobNumber.
                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' WHERE is added only when there is at least one condition; otherwise the statement
            ' stays unfiltered.
            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' The caller's parameter objects are attached to this command and cannot be passed
                ' to another call afterwards.
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        Using dtData = New DataTable("jJobs")

                            ' Get data table
                            daData.Fill(dtData)

                            ' Return first DataRow found
                            If dtData.Rows.Count > 0 Then
                                Return dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' String values are compared with LIKE, so callers supply the wildcards. For example,
        ' "J10%" matches J100 and J10A, and '_' matches any single character. All other values use
        ' '='.
        GetDataRowLike = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The choice is made from the runtime type of Value, not from the parameter's
                ' SqlDbType.
                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters, the first row of the unfiltered table is returned, as in
            ' GetDataRow.
            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        Using dtData = New DataTable("jJobs")

                            ' Get data table
                            daData.Fill(dtData)

                            ' Return first DataRow found
                            If dtData.Rows.Count > 0 Then
                                Return dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal decJobID As Decimal) As DataRow

        ' Reads the row with this JobID. If no row matches, the result is Nothing. AddWithValue
        ' infers SqlDbType.Decimal from the Decimal argument.
        GetDataRow = Nothing

        Try

            ' Build select statement
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute select query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        Using dtData = New DataTable("jJobs")

                            ' Get data table
                            daData.Fill(dtData)

                            ' Return first DataRow found
                            If dtData.Rows.Count > 0 Then
                                Return dtData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        ' Fill opens scConnection if it is closed and closes it again afterwards; an open
        ' connection is left open. As in the parameterless GetDataRow, the row returned is
        ' whichever the server sends first.
        GetDataRow = Nothing

        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Exact-match lookup on the caller's connection. Only the command, adapter and table are
        ' disposed, never scConnection.
        GetDataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' LIKE lookup on the caller's connection; string values must carry their own wildcards.
        GetDataRowLike = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataRow

        ' Reads by JobID on the caller's connection; Nothing means no match.
        GetDataRow = Nothing

        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow

        ' Reads inside stTransaction, so rows it has inserted or changed but not yet committed are
        ' visible here.
        GetDataRow = Nothing

        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' Exact-match lookup inside stTransaction; it uses the same AND-joined rules as
        ' GetDataRow.
        GetDataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets the first record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' LIKE lookup inside stTransaction.
        GetDataRowLike = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <remarks>Returns a DataRow object containing the record</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal) As DataRow

        ' Reads by JobID inside stTransaction; Nothing means no match.
        GetDataRow = Nothing

        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            ' Create command to execute select query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    Using dtData = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(dtData)

                        ' Return first DataRow found
                        If dtData.Rows.Count > 0 Then
                            Return dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataRow: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region " GetDataTable "
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable() As DataTable

        ' Returns every row. An empty table still carries the six columns, because Fill builds
        ' them from the result schema.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)
                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTable = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTable)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' strOrderBy must pass SafeOrderBy, which throws before any connection is opened.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)
                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTableSort = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTableSort)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Conditions are joined with AND using '='. No parameters means every row, and a DBNull
        ' value matches no row.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)


            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTable = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTable)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' ORDER BY is appended after the WHERE part, because SQL requires that order; it is
        ' checked by SafeOrderBy.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)


            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Placed after the WHERE clause because SQL requires ORDER BY last.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTableSort = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTableSort)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' String values use LIKE with caller-supplied wildcards; all other values use '='.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)


            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTableLike = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTableLike)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Same LIKE filter, followed by the checked ORDER BY clause.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)


            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            ' Placed after the WHERE clause because SQL requires ORDER BY last.
            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTableLikeSort = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTableLikeSort)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataTable(ByVal decJobID As Decimal) As DataTable

        ' The table has one row if the JobID exists and none otherwise; the columns are present
        ' either way.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTable = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTable)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single sorted DataTable record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal decJobID As Decimal) As DataTable

        ' The ORDER BY follows the JobID filter and orders only the matching rows.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataTableSort = New DataTable("jJobs")

                        ' Get data table
                        daData.Fill(GetDataTableSort)

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        ' Fill opens a closed scConnection and closes it again afterwards; an open one is left
        ' open.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable

        ' Sorted read on the caller's connection; strOrderBy is checked before the command is
        ' built.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filter on the caller's connection; parameter objects cannot be reused
        ' afterwards.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filter plus the checked sort, on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter for strings on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableLike = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableLike)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter plus the checked sort, on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableLikeSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableLikeSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataTable

        ' Reads by JobID on the caller's connection.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single sorted DataTable record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataTable

        ' Reads by JobID on the caller's connection, then applies the checked sort.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Reads inside stTransaction, which must belong to scConnection; uncommitted changes made
        ' in it are included.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

        ' Sorted read inside stTransaction.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filter inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Exact-match filter plus the checked sort, inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter for strings inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableLike = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableLike)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataTable containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' LIKE filter plus the checked sort, inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableLikeSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableLikeSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal) As DataTable

        ' Reads by JobID inside stTransaction.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTable = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTable)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataTable record from table jJobs and returns it in a DataTable
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    ''' <remarks>Returns a DataTable object containing the records</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal) As DataTable

        ' Reads by JobID inside stTransaction, then applies the checked sort.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataTableSort = New DataTable("jJobs")

                    ' Get data table
                    daData.Fill(GetDataTableSort)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataTable: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


#End Region

#Region " GetDataSet "
    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSet() As DataSet

        ' Fill names the table "jJobs" inside the DataSet, so callers read it as Tables("jJobs").
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)
                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSet = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSet, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' Sorted read into a DataSet; strOrderBy is checked first.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)
                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSetSort = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSetSort, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter into a DataSet, with the same AND-joined rules as GetDataTable.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSet = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSet, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter plus the checked sort, into a DataSet.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSetSort = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSetSort, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter for strings into a DataSet.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSetLike = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSetLike, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter plus the checked sort, into a DataSet.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSetLikeSort = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSetLikeSort, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataSet(ByVal decJobID As Decimal) As DataSet

        ' Reads by JobID into a DataSet. Table "jJobs" is always present and empty when there is
        ' no match.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSet = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSet, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single sorted record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal decJobID As Decimal) As DataSet

        ' Reads by JobID into a DataSet, then applies the checked sort.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetDataSetSort = New DataSet

                        ' Get data set
                        daData.Fill(GetDataSetSort, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetRecord(ByVal decJobID As Decimal) As DataSet

        ' Runs the same query as GetDataSet(decJobID) and returns the same DataSet shape.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetRecord = New DataSet

                        ' Get data set
                        daData.Fill(GetRecord, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter returning a DataSet; the result is identical to GetDataSet with the
        ' same parameters.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetRecord = New DataSet

                        ' Get data set
                        daData.Fill(GetRecord, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter returning a DataSet; the result is identical to GetDataSetLike.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If


            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddRange(aspParams)

                    Using daData As New SqlClient.SqlDataAdapter(cmdData)
                        GetRecordLike = New DataSet

                        ' Get data set
                        daData.Fill(GetRecordLike, "jJobs")

                    End Using
                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        ' Fill opens a closed scConnection and closes it again afterwards; an open one is left
        ' open.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet

        ' Sorted read into a DataSet on the caller's connection.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter into a DataSet on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter plus the checked sort, on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter into a DataSet on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetLike = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetLike, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter plus the checked sort, on the caller's connection.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetLikeSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetLikeSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataSet

        ' Reads by JobID into a DataSet on the caller's connection.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a single sorted record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataSet

        ' Reads by JobID on the caller's connection, then applies the checked sort.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal) As DataSet

        ' Runs the same query as GetDataSet(scConnection, decJobID).
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecord = New DataSet

                    ' Get data set
                    daData.Fill(GetRecord, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter on the caller's connection; the result is identical to GetDataSet.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecord = New DataSet

                    ' Get data set
                    daData.Fill(GetRecord, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter on the caller's connection; the result is identical to GetDataSetLike.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecordLike = New DataSet

                    ' Get data set
                    daData.Fill(GetRecordLike, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Reads into a DataSet inside stTransaction, seeing its uncommitted changes.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <remarks>Returns a DataSet object containing the records</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet

        ' Sorted read inside stTransaction.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause to apply to the table</param>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter plus the checked sort, inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetLike = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetLike, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a sorted DataSet containing all records in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter plus the checked sort, inside stTransaction.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & SafeOrderBy(strOrderBy)

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSetLikeSort = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSetLikeSort, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal) As DataSet

        ' Reads by JobID into a DataSet inside stTransaction.
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetDataSet = New DataSet

                    ' Get data set
                    daData.Fill(GetDataSet, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetDataSet: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a single record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal) As DataSet

        ' Runs the same query as GetDataSet(scConnection, stTransaction, decJobID).
        Try

            ' Build select query
            Dim strSQL As String = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs] WHERE [JobID] = @JobID"

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecord = New DataSet

                    ' Get data set
                    daData.Fill(GetRecord, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Exact-match filter inside stTransaction; the result is identical to GetDataSet.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecord = New DataSet

                    ' Get data set
                    daData.Fill(GetRecord, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Gets a record from table jJobs and returns it in a DataSet
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' LIKE filter inside stTransaction; the result is identical to GetDataSetLike.
        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slsFields As New List(Of String)

            ' Build select query
            strSQL = "SELECT [JobID], [JobNumber], [JobDate], [JobIsActive], [JobDescription], [CompanyID] FROM [jJobs]"

            ' Build array of field = @parameter strings
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    slsFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If slsFields.Count > 0 Then
                strSQL &= " WHERE " & Join(slsFields.ToArray, " AND ")
            End If

            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddRange(aspParams)

                Using daData As New SqlClient.SqlDataAdapter(cmdData)
                    GetRecordLike = New DataSet

                    ' Get data set
                    daData.Fill(GetRecordLike, "jJobs")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.GetRecord: Error retrieving data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region " Delete "
    ''' <summary>
    ''' Deletes an existing record in table jJobs
    ''' </summary>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Overloads Sub Delete(ByVal decJobID As Decimal)

        ' Deletes the row with this JobID. A JobID that matches nothing deletes nothing and raises
        ' no error.
        Try

            ' Build delete query
            Dim strSQL As String = "DELETE FROM [jJobs] WHERE [JobID] = @JobID"

            Using cnData As New SqlClient.SqlConnection(gConnectionString)
                cnData.Open()

                ' Create command to execute delete query
                Using cmdData As New SqlClient.SqlCommand(strSQL, cnData)

                    ' Add parameters
                    cmdData.Parameters.AddWithValue("@JobID", decJobID)

                    ' Delete record
                    cmdData.ExecuteNonQuery()

                End Using

                cnData.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Delete: Error deleting data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Overloads Sub Delete(ByVal scConnection As SqlConnection, ByVal decJobID As Decimal)

        ' Deletes on the caller's open connection; ExecuteNonQuery throws if it is closed or has a
        ' pending transaction not passed here.
        Try

            ' Build delete query
            Dim strSQL As String = "DELETE FROM [jJobs] WHERE [JobID] = @JobID"

            ' Create command to execute delete query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                ' Delete record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Delete: Error deleting data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes an existing record in table jJobs
    ''' </summary>
    ''' <param name="scConnection">An open SQL connection</param>
    ''' <param name="stTransaction">A SQL transaction to follow</param>
    ''' <param name="decJobID">The value for field [JobID] (null = False, primary_key = True)</param>
    Friend Shared Overloads Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal decJobID As Decimal)

        ' Deletes inside stTransaction; the row is removed for good only when the caller commits.
        Try

            ' Build delete query
            Dim strSQL As String = "DELETE FROM [jJobs] WHERE [JobID] = @JobID"

            ' Create command to execute delete query
            Using cmdData As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmdData.Parameters.AddWithValue("@JobID", decJobID)

                ' Delete record
                cmdData.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.Delete: Error deleting data from table ""jJobs"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

#Region " Lookup "
    ''' <summary>
    ''' Looks up a record in table jJobs stored in a DataTable based on the parameters provided
    ''' </summary>
    ''' <param name="dtTable">An ADO.NET DataTable to be searched</param>
    ''' <param name="aspParams">A list of SqlClient.SqlParameter objects in the form of New SqlClient.SqlParameter("@ParameterName", [Value])</param>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow

        ' This builds a DataTable.Select filter string instead of a SQL statement. The parameters
        ' are only used as name/value pairs and are never sent to the server. Conditions are
        ' joined with AND. With no parameters the filter is empty, Select returns every row, and
        ' the first row in table order is returned.
        Dim slsFields As New List(Of String)

        Try
            Dim spParam As SqlParameter
            Dim drList() As DataRow

            ' Build array of conditions
            For Each spParam In aspParams
                ' Substring(1) drops exactly one '@'. The remaining name goes into the filter
                ' without brackets, so it must be a plain DataTable column name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The branch order matters. Strings are tested first, so a numeric-looking string
                ' such as "12" is still compared as quoted text and never reaches IsNumeric.
                If TypeOf spParam.Value Is String Then
                    ' Doubling single quotes keeps the value inside the filter literal. For
                    ' example, O'Neil becomes JobDescription = 'O''Neil'.
                    slsFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' CStr gives "True" or "False". The filter engine converts that quoted text to
                    ' the Boolean column type, so JobIsActive = 'True' matches rows where the flag
                    ' is set.
                    slsFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' The invariant DateTimeFormat makes {0} format as MM/dd/yyyy HH:mm:ss inside
                    ' #...#. The filter parser reads # literals in that invariant layout, so a
                    ' local day-first format would be misread or rejected.
                    slsFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant NumberFormat always writes '.' as the decimal point, so 12.5
                    ' is written 12.5. A comma-decimal culture would write 12,5, which the filter
                    ' parser cannot read as one number.
                    slsFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' DBNull and any other unsupported type end up here. A Nothing value also
                    ' reaches this branch, where GetType throws NullReferenceException first. Both
                    ' cases are wrapped by the catch below.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Look up rows in table
            drList = dtTable.Select(String.Join(" AND ", slsFields.ToArray))

            ' Nothing means no row matched. Otherwise the first match in table order is returned;
            ' it is still a row of dtTable, not a copy.
            If drList Is Nothing OrElse drList.Length = 0 Then
                LookupDataRowFromTable = Nothing
            Else
                LookupDataRowFromTable = drList(0)
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.LookupDataRowFromTable: Error filtering data in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Looks up all matching records in table jJobs stored in a DataTable based on the parameters provided
    ''' </summary>
    ''' <param name="dtTable">An ADO.NET DataTable to be searched</param>
    ''' <param name="aspParams">A list of SqlClient.SqlParameter objects in the form of New SqlClient.SqlParameter("@ParameterName", [Value])</param>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' Applies the same filter rules as LookupDataRowFromTable but returns every match. The
        ' result is a separate table, so changes to it do not touch dtTable.
        Dim slsFields As New List(Of String)

        ' Clone copies only the column schema, with no rows. ImportRow then copies each match's
        ' values and row state into that clone, so dtTable itself is never changed.
        Try
            Dim spParam As SqlParameter
            Dim drList() As DataRow
            Dim drData As DataRow
            Dim dtList As DataTable

            ' Create result table with the same columns as the searched table
            dtList = dtTable.Clone()

            ' Build array of conditions
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    slsFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    slsFields.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(CBool(spParam.Value)) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    slsFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    slsFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType().ToString() & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Look up rows in table
            drList = dtTable.Select(String.Join(" AND ", slsFields.ToArray))

            If Not drList Is Nothing Then
                For Each drData In drList
                    ' Rows are copied in the order Select returned them.
                    dtList.ImportRow(drData)
                Next
            End If

            ' An empty table with the full column set means nothing matched; Nothing is never
            ' returned.
            Return dtList

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsjJobs.LookupDataTableFromTable: Error filtering data in table ""jJobs"": " & ex.Message, ex)
        End Try

    End Function

#End Region
End Class
