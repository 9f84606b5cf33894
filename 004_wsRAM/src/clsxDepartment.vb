' Reads and writes rows of the xDepartment SQL Server table through shared methods that build a
' parameterized statement, run it and return a DataRow, DataTable, DataSet, a new key or nothing.
' Most operations come in three forms: one that opens its own connection from gConnectionString,
' one that uses a connection the caller supplies, and one that also enlists in the caller's
' SqlTransaction. Filtered reads turn the names of caller-built SqlParameter objects into WHERE
' columns, and sorted reads pass their ORDER BY text through BuildOrderBy. Database failures
' mostly leave as ApplicationException wrapping the original, while the Lookup methods filter an
' already loaded DataTable in memory.
Imports System.Data.SqlClient

''' <summary>
''' Holds no per-instance state. Every member is Shared, so the only things calls share are the sort
''' whitelist below and the global gConnectionString read by the self-connecting methods. Because
''' the class is Friend, it and anything declared Public inside it are visible only within this
''' assembly.
''' </summary>
Friend NotInheritable Class clsxDepartment

    ''' <summary>
    ''' Whitelist of the columns a caller may sort by, in their canonical casing. BuildOrderBy emits
    ''' the matching entry from here rather than the caller's text. A column added to the SELECT
    ''' lists must also be added here before it can be sorted on.
    ''' </summary>
    Private Shared ReadOnly astrOrderByColumns As String() = {"DepartmentID", "DepartmentCode", "DepartmentName"}

    ''' <summary>
    ''' Turns a caller's sort text into a checked ORDER BY list. Each comma-separated term must be a
    ''' column name, optionally prefixed by the table name and optionally bracketed, followed by at
    ''' most one direction word. For example, "xDepartment.departmentname desc, [DepartmentID]"
    ''' yields "[DepartmentName] DESC, [DepartmentID]". Any other shape throws ApplicationException,
    ''' which the calling read methods wrap again in their own ApplicationException because the call
    ''' sits inside their Try.
    ''' </summary>
    Private Shared Function BuildOrderBy(strOrderBy As String) As String
        ' Collects the normalized terms in the caller's order. SQL Server applies them left to
        ' right, so later terms only break ties left by earlier ones.
        Dim lstTerms As New List(Of String)

        ' An empty string or a trailing comma produces an empty term, which has zero parts and is
        ' rejected just below. A Nothing argument fails here on Split with NullReferenceException,
        ' inside the caller's Try.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces, tabs and line breaks with empty entries removed means
            ' "DepartmentCode   ASC" and "DepartmentCode<tab>ASC" both give two parts. A third
            ' word, such as a second column written without a comma, makes the term invalid.
            Dim astrParts As String() = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            Dim strColumn As String = astrParts(0)
            ' Prefixes are tried in this order and compared ignoring case, so
            ' "[XDEPARTMENT].DepartmentID" and "xdepartment.DepartmentID" both reduce to
            ' "DepartmentID" before the whitelist check.
            For Each strPrefix As String In New String() {"[xDepartment].", "xDepartment."}
                If strColumn.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then strColumn = strColumn.Substring(strPrefix.Length)
            Next
            ' Bracket stripping needs at least two characters, so a lone "[" is left as it is and
            ' then simply fails the whitelist match.
            If strColumn.Length > 1 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            End If
            ' Array.Find with an ordinal case-insensitive comparison returns the whitelist's own
            ' spelling, so "departmentcode" finds "DepartmentCode". Nothing means the column is
            ' not on the list.
            Dim strMatch As String = Array.Find(astrOrderByColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If

            ' The emitted term is assembled only from the whitelist entry and, below, the
            ' normalized direction. None of the caller's raw characters reach the ORDER BY text
            ' that callers concatenate into SQL.
            Dim strSortTerm As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' ToUpperInvariant lets "desc" or "Asc" through as "DESC" or "ASC" regardless of
                ' the machine culture. A one-part term gets no direction word, so SQL Server's
                ' default ascending order applies.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
                strSortTerm &= " " & strDirection
            End If
            lstTerms.Add(strSortTerm)
        Next

        Return String.Join(", ", lstTerms.ToArray)
    End Function

#Region "CRUD Methods without Transactions"
    Friend Shared Function Insert(strDepartmentCode As String, strDepartmentName As String) As Long
        Dim _lngDepartmentID As Long

        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentCode], [DepartmentName]) VALUES (@DepartmentCode, @DepartmentName)"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                ' Both parameters are typed NVarChar with no size given, so ADO.NET sizes each one
                ' from the string actually passed.
                Using cmdInsert = New SqlCommand(strSQL, cnn)
                    cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                    cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                    cmdInsert.ExecuteNonQuery()
                End Using

                ' ExecuteScalar returns an Object holding the identity value. The assignment to a
                ' Long relies on VB's implicit conversion of that Object.
                Using cmdInsert = New SqlCommand("SELECT @@Identity", cnn)
                    _lngDepartmentID = cmdInsert.ExecuteScalar
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' A thread abort is rethrown as itself rather than wrapped, so code higher up that
            ' catches ThreadAbortException still recognizes it. Every other failure falls to the
            ' next clause.
            Throw
        Catch ex As Exception
            ' Wrapping keeps the original exception as InnerException and adds the method and
            ' table to the message, so the SqlException details stay reachable through
            ' ex.InnerException.
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return _lngDepartmentID
    End Function

    ''' <summary>
    ''' Adds a department with a DepartmentID chosen by the caller instead of one the server
    ''' generates, and returns nothing. The statement turns IDENTITY_INSERT ON for the table around
    ''' the insert. Any refusal arrives as SqlException and leaves as ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert(lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            ' All three statements travel as one batch on one command, so the IDENTITY_INSERT
            ' setting applies to the same session as the INSERT. SQL Server allows IDENTITY_INSERT
            ' to be ON for only one table per session at a time.
            Dim strSQL As String = "SET IDENTITY_INSERT [xDepartment] ON; INSERT INTO [xDepartment] ([DepartmentID], [DepartmentCode], [DepartmentName]) VALUES (@DepartmentID, @DepartmentCode, @DepartmentName); SET IDENTITY_INSERT [xDepartment] OFF"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmdInsert = New SqlCommand(strSQL, cnn)
                    cmdInsert.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                    cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                    cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                    cmdInsert.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites both the code and the name of the row whose DepartmentID matches. An ID with no
    ''' row updates nothing and raises no error, since the affected-row count from ExecuteNonQuery
    ''' is not examined.
    ''' </summary>
    Friend Shared Sub Update(lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            Dim strSQL As String = "UPDATE [xDepartment] SET [DepartmentCode] = @DepartmentCode, [DepartmentName] = @DepartmentName WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmdUpdate = New SqlCommand(strSQL, cnn)
                    cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                    cmdUpdate.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                    cmdUpdate.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                    cmdUpdate.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(lngDepartmentID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSetParams As List(Of String) = New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' Names without @ are refused before any SQL is built. The check runs inside Try,
                ' so this ApplicationException is wrapped once more by the handler below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart strips only leading @ signs to form the column name. The text after =
                ' keeps the full parameter name so it matches the parameter attached below.
                strSetParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters the SET list is empty, the server rejects the statement, and the
            ' failure surfaces as ApplicationException.
            Dim strSQL As String = "UPDATE [xDepartment] SET " & _
                String.Join(", ", strSetParams.ToArray) & _
                " WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmdUpdate = New SqlCommand(strSQL, cnn)
                    ' The key parameter is supplied here from lngDepartmentID, so callers pass
                    ' only the columns they want changed.
                    cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                    ' AddRange attaches the caller's own SqlParameter objects, not copies. ADO.NET
                    ' lets a parameter belong to one collection at a time, so the same instances
                    ' cannot go to a second command while this one holds them.
                    cmdUpdate.Parameters.AddRange(aspParams)

                    cmdUpdate.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "CRUD Methods with Transactions"
    ''' <summary>
    ''' Performs the same insert-and-identity pair as the self-connecting Insert, but on the
    ''' caller's connection. That connection must already be open because ExecuteNonQuery does not
    ''' open it, and it is left open for the caller. If a local transaction is pending on it,
    ''' commands built without that transaction are rejected by ADO.NET; the overload taking
    ''' stTransaction covers that case.
    ''' </summary>
    Friend Shared Function Insert(scConnection As SqlConnection, strDepartmentCode As String, strDepartmentName As String) As Long
        Dim _lngDepartmentID As Long

        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentCode], [DepartmentName]) VALUES (@DepartmentCode, @DepartmentName)"

            Using cmdInsert = New SqlCommand(strSQL, scConnection)
                cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdInsert.ExecuteNonQuery()
            End Using

            ' This command runs on the same connection as the insert, so @@Identity refers to the
            ' row just added.
            Using cmdInsert = New SqlCommand("SELECT @@Identity", scConnection)
                _lngDepartmentID = cmdInsert.ExecuteScalar
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return _lngDepartmentID
    End Function

    ''' <summary>
    ''' Writes a caller-chosen DepartmentID through the caller's open connection. The statement
    ''' carries no SET IDENTITY_INSERT of its own, so whether an explicit key is accepted depends on
    ''' the session settings in force on scConnection.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As SqlConnection, lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentID], [DepartmentCode], [DepartmentName]) VALUES (@DepartmentID, @DepartmentCode, @DepartmentName)"

            Using cmdInsert = New SqlCommand(strSQL, scConnection)
                cmdInsert.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdInsert.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transactional form of the identity insert. Both commands are given stTransaction, which
    ''' ADO.NET requires on a connection with a pending local transaction. The new key is returned
    ''' before commit; a later rollback removes the row even though the caller already holds its
    ''' number.
    ''' </summary>
    Friend Shared Function Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, strDepartmentCode As String, strDepartmentName As String) As Long
        Dim _lngDepartmentID As Long

        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentCode], [DepartmentName]) VALUES (@DepartmentCode, @DepartmentName)"

            Using cmdInsert = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdInsert.ExecuteNonQuery()
            End Using

            Using cmdInsert = New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                _lngDepartmentID = cmdInsert.ExecuteScalar
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return _lngDepartmentID
    End Function

    ''' <summary>
    ''' Explicit-key insert inside the caller's transaction, again with no IDENTITY_INSERT setting
    ''' sent here. Nothing is committed by this method; commit or rollback stays with whoever owns
    ''' stTransaction.
    ''' </summary>
    Friend Shared Sub Insert(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentID], [DepartmentCode], [DepartmentName]) VALUES (@DepartmentID, @DepartmentCode, @DepartmentName)"

            Using cmdInsert = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdInsert.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdInsert.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Declared Public while its siblings are Friend, but the Friend class still limits callers to
    ''' this assembly. Runs the full two-column update on the caller's open connection without a
    ''' transaction argument, so it cannot be used while a local transaction is pending on that
    ''' connection.
    ''' </summary>
    Public Shared Sub Update(scConnection As SqlConnection, lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            Dim strSQL As String = "UPDATE [xDepartment] SET [DepartmentCode] = @DepartmentCode, [DepartmentName] = @DepartmentName WHERE [DepartmentID] = @DepartmentID"

            Using cmdUpdate = New SqlCommand(strSQL, scConnection)
                cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdUpdate.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdUpdate.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update on the caller's connection. The SET list is built from parameter names
    ''' exactly as in the self-connecting ParamArray overload, and the connection stays open and
    ''' owned by the caller afterwards.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, lngDepartmentID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSetParams As List(Of String) = New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strSetParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [xDepartment] SET " & _
                String.Join(", ", strSetParams.ToArray) & _
                " WHERE [DepartmentID] = @DepartmentID"

            Using cmdUpdate = New SqlCommand(strSQL, scConnection)
                cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdUpdate.Parameters.AddRange(aspParams)

                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Two-column update enlisted in stTransaction. Other sessions see the change only after the
    ''' caller commits, subject to their own isolation level, and a rollback restores the previous
    ''' code and name.
    ''' </summary>
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long, strDepartmentCode As String, strDepartmentName As String)
        Try
            Dim strSQL As String = "UPDATE [xDepartment] SET [DepartmentCode] = @DepartmentCode, [DepartmentName] = @DepartmentName WHERE [DepartmentID] = @DepartmentID"

            Using cmdUpdate = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdUpdate.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                cmdUpdate.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName

                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long, ParamArray aspParams() As SqlParameter)
        Dim strSetParams As List(Of String) = New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strSetParams.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [xDepartment] SET " & _
                String.Join(", ", strSetParams.ToArray) & _
                " WHERE [DepartmentID] = @DepartmentID"

            Using cmdUpdate = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@DepartmentID", SqlDbType.BigInt).Value = lngDepartmentID
                cmdUpdate.Parameters.AddRange(aspParams)

                cmdUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Update: Error updating record in table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Read Data Methods"
    ''' <summary>
    ''' Loads the whole table into a temporary DataTable and keeps only its first row. With no ORDER
    ''' BY, the row chosen is whichever the server returns first, and Nothing comes back when the
    ''' table is empty.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xDepartment")
                            da.Fill(dt)
                            ' Rows(0) is read only when Count is above zero, which keeps an empty
                            ' result as Nothing instead of an IndexOutOfRangeException.
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes @ from both ends of the name, unlike the TrimStart used by the
                ' Update overloads. The bracketed result is taken as the column name.
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters there is no WHERE clause, so the first row of the unfiltered
            ' table comes back.
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The same parameter objects supply the values for the placeholders written
                    ' above. Names and placeholders line up because both come from ParameterName.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xDepartment")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Pattern filter returning one row. Parameters whose Value is a String are compared with LIKE,
    ''' so the caller supplies wildcards; for example, "Fin%" matches "Finance", and a string
    ''' without % or _ acts as an equality test. Any other value type, DBNull included, is compared
    ''' with =, and in SQL an equality test against NULL matches no row.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' TypeOf checks the runtime Value, not the declared SqlDbType, so a parameter
                ' typed NVarChar but holding an Integer still gets =.
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xDepartment")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Key lookup returning the row for lngDepartmentID, or Nothing when no row has that key.
    ''' AddWithValue infers the SQL type from the Long argument, which maps to bigint.
    ''' </summary>
    Friend Shared Function GetDataRow(lngDepartmentID As Long) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xDepartment")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                        End Using
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Returns every row of the table in a new DataTable named "xDepartment", in server order. An
    ''' empty table yields a DataTable with the three columns and no rows, not Nothing. The
    ''' DataTable is not the object of any Using, so it outlives the blocks and is handed to the
    ''' caller.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Unfiltered read with a checked ORDER BY. BuildOrderBy runs while strSQL is being built, so a
    ''' bad sort expression fails before any connection is opened.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Returns all rows matching every supplied equality parameter, as a DataTable. Zero parameters
    ''' return the whole table, and no match returns an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            ' ORDER BY is appended after the optional WHERE, as T-SQL requires. Parameter names
            ' are validated before the sort text, so a bad name is reported ahead of a bad sort.
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Pattern filter with sorted output. Each parameter gets LIKE or = exactly as in
    ''' GetDataTableLike, and BuildOrderBy supplies the final ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Key lookup returned as a DataTable rather than a row. Callers test Rows.Count instead of
    ''' checking for Nothing, and an unknown key gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable(lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sorting a key lookup only reorders rows that share the same DepartmentID. The sort text is
    ''' still validated, so an invalid expression fails even though the result is limited to one
    ''' key.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        dTable = New DataTable("xDepartment")
                        da.Fill(dTable)
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Same unfiltered read as GetDataTable, but Fill creates a table named "xDepartment" inside a
    ''' new DataSet. Callers reach it as Tables("xDepartment") or Tables(0).
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Sorted whole-table read into a DataSet. Its thread-abort clause differs from the other
    ''' methods.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            ' A thread abort here is written to clsxErrorLogging.Insert with the message, Now()
            ' and gUserID instead of being rethrown by an explicit Throw.
            clsxErrorLogging.Insert("GetDataSetSort - " & exThreadAbort.Message, Now(), gUserID)
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality-filtered read into a DataSet. The table inside is named "xDepartment" whatever
    ''' filter was used, so callers can look it up by that name.
    ''' </summary>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality filter, then a checked ORDER BY, with the results placed in the "xDepartment" table
    ''' of a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Read that applies LIKE to string parameters and returns a DataSet. With no parameters it
    ''' returns the full table, like GetDataSet().
    ''' </summary>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Key lookup into a DataSet. An unknown key still returns a DataSet whose "xDepartment" table
    ''' has the columns and no rows.
    ''' </summary>
    Friend Shared Function GetDataSet(lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Sorted key lookup into a DataSet. The sort applies only among rows that share the given
    ''' DepartmentID.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Runs the same statement as GetDataSet(lngDepartmentID) and returns the same shape. Only the
    ''' method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Same equality filter and DataSet result as GetDataSet(ParamArray), reported under the
    ''' GetRecord name when it fails.
    ''' </summary>
    Friend Shared Function GetRecord(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Same LIKE-for-strings filter and DataSet result as GetDataSetLike, reported under the
    ''' GetRecord name when it fails.
    ''' </summary>
    Friend Shared Function GetRecordLike(ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dsDataSet = New DataSet
                        da.Fill(dsDataSet, "xDepartment")
                    End Using
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function
#End Region

#Region "Read Data Methods with Connection"
    ''' <summary>
    ''' The connection overloads build the same SQL as their self-connecting twins but never open or
    ''' close scConnection. SqlDataAdapter.Fill opens a closed connection for the fill and closes it
    ''' again, and leaves an already open one open. This one returns the first row of the whole
    ''' table, or Nothing for an empty table.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Equality-filtered single-row read on the caller's connection. A pending local transaction on
    ''' that connection would make this command fail, since it is built without one.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Single-row read on the caller's connection, using LIKE for string parameters and = for the
    ''' rest. The first match wins.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection, returning Nothing when no row has the key.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, lngDepartmentID As Long) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Whole table on the caller's connection, returned as a DataTable named "xDepartment".
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sort overloads take strOrderBy first, ahead of the connection. Callers must therefore pass
    ''' the sort text before scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Equality-filtered DataTable read on the caller's connection. Zero parameters return every
    ''' row.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sort text comes first because a ParamArray must be the last parameter in VB. The filter and
    ''' sort are then built exactly as in the self-connecting GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Read on the caller's connection using the mixed LIKE and equality filter, returning all
    ''' matches as a DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Pattern filter plus checked sort on the caller's connection. Both clauses are assembled
    ''' before the command is created.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection as a DataTable. An unknown key gives an empty table
    ''' with the three columns.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sorted key lookup on the caller's connection. The ORDER BY still has to pass BuildOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Whole table on the caller's connection, placed in a new DataSet under the table name
    ''' "xDepartment".
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Sorted whole-table read on the caller's connection into a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet read on the caller's connection. The caller's parameter objects
    ''' become attached to this command.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality filter plus checked sort on the caller's connection, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Read on the caller's connection with LIKE for string values and = for the rest, returned as
    ''' a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Pattern filter plus sort on the caller's connection into a DataSet. An invalid sort term is
    ''' reported as an ApplicationException wrapping the one from BuildOrderBy.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Key lookup on the caller's connection into a DataSet, which holds zero rows when the key is
    ''' unknown.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Sorted key lookup on the caller's connection into a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Same statement and result as GetDataSet(scConnection, lngDepartmentID), reported under the
    ''' GetRecord name when it fails.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality-filtered read on the caller's connection, identical in output to
    ''' GetDataSet(scConnection, ParamArray).
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' LIKE-for-strings read on the caller's connection, identical in output to
    ''' GetDataSetLike(scConnection, ParamArray).
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function
#End Region

#Region "Read Data Methods with Transactions"
    ''' <summary>
    ''' Transaction overloads hand stTransaction to every SqlCommand, which ADO.NET demands when
    ''' scConnection has a pending local transaction; without it the read fails with
    ''' InvalidOperationException. Reading inside the transaction also shows its own uncommitted
    ''' work, so a row added earlier through Insert(scConnection, stTransaction, ...) is visible
    ''' here before commit. This one returns the first row of the whole table, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Equality-filtered single-row read inside the caller's transaction. stTransaction must belong
    ''' to scConnection, because a transaction from another connection is rejected when the command
    ''' runs.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Single-row read in the transaction that uses LIKE for string parameters. For example, "%Ops"
    ''' matches names ending in Ops, and the first matching row is kept.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Key lookup in the transaction. After Delete(scConnection, stTransaction, id) earlier in the
    ''' same transaction, this returns Nothing for that key even before commit.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long) As DataRow
        Dim drRow As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xDepartment")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then drRow = dt.Rows(0)
                    End Using
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataRow: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' Whole table as a DataTable, read through the caller's transaction, so uncommitted inserts,
    ''' updates and deletes made in it are reflected.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sorted whole-table read in the transaction. The sort text precedes the connection and the
    ''' transaction in the argument list.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Equality filter in the transaction, returning every matching row. Zero parameters return the
    ''' entire table.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Equality filter plus checked sort inside the transaction. Both the parameter names and the
    ''' sort text are validated before the command is created.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Read in the transaction using the mixed LIKE and equality filter, returning all matches as a
    ''' DataTable.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Key lookup in the transaction, returned as a DataTable that is empty when the key is
    ''' unknown.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Sorted key lookup in the transaction. The ORDER BY only affects rows that share the key.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long) As DataTable
        Dim dTable As DataTable

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dTable = New DataTable("xDepartment")
                    da.Fill(dTable)
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataTable: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dTable
    End Function

    ''' <summary>
    ''' Whole table in the transaction, delivered as the "xDepartment" table of a new DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Sorted whole-table read in the transaction into a DataSet. Unlike the self-connecting
    ''' GetDataSetSort, a thread abort here is simply rethrown.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality-filtered DataSet read in the transaction. The caller's SqlParameter instances are
    ''' attached to this command rather than copied.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality filter plus checked sort in the transaction, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Read in the transaction with LIKE for string values and = for others, returned as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Pattern filter plus sort in the transaction into a DataSet. Uncommitted rows from the same
    ''' transaction take part in both the filter and the ordering.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Key lookup in the transaction into a DataSet, which holds zero rows when the key is unknown.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetDataSet: Error retrieving data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Same statement as GetDataSet(scConnection, stTransaction, lngDepartmentID), reported under
    ''' the GetRecord name when it fails.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' Equality-filtered read in the transaction, identical in output to GetDataSet with the same
    ''' arguments.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function

    ''' <summary>
    ''' LIKE-for-strings read in the transaction, identical in output to GetDataSetLike with the
    ''' same arguments.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, stTransaction As SqlTransaction, ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsDataSet As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim strWhere As List(Of String) = New List(Of String)

            strSQL = "SELECT [DepartmentID], [DepartmentCode], [DepartmentName] FROM [xDepartment]"

            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQL = strSQL & " WHERE " & Join(strWhere.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dsDataSet = New DataSet
                    da.Fill(dsDataSet, "xDepartment")
                End Using
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.GetRecord: Error retrieving data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try

        Return dsDataSet
    End Function
#End Region

#Region "Delete Methods"
    ''' <summary>
    ''' Removes the row with the given key on a private connection. A key with no row deletes
    ''' nothing and raises no error. Any error raised by the server arrives wrapped in
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Sub Delete(lngDepartmentID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmdDelete = New SqlCommand(strSQL, cnn)
                    cmdDelete.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                    cmdDelete.ExecuteNonQuery()
                End Using

                cnn.Close()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Delete: Error deleting data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete on the caller's connection, which must already be open because ExecuteNonQuery does
    ''' not open it. The connection is left open afterwards.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, lngDepartmentID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmdDelete = New SqlCommand(strSQL, scConnection)
                cmdDelete.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Delete: Error deleting data from table ""xDepartment"": " &
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete enlisted in the caller's transaction. The row disappears for other sessions only at
    ''' commit, and a rollback brings it back.
    ''' </summary>
    Friend Shared Sub Delete(scConnection As SqlConnection, stTransaction As SqlTransaction, lngDepartmentID As Long)
        Try
            Dim strSQL As String = "DELETE FROM [xDepartment] WHERE [DepartmentID] = @DepartmentID"

            Using cmdDelete = New SqlCommand(strSQL, scConnection, stTransaction)
                cmdDelete.Parameters.AddWithValue("@DepartmentID", lngDepartmentID)
                cmdDelete.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.Delete: Error deleting data from table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "Lookup Methods"
    ''' <summary>
    ''' Searches an already loaded DataTable in memory with DataTable.Select instead of querying the
    ''' server. Each parameter becomes a DataColumn expression term, the terms are joined with AND,
    ''' and the first matching row is returned, or Nothing. With no parameters the filter is empty,
    ''' Select returns all rows, and so the table's first row comes back.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable(dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Assigning to the function name sets the default result. It is assigned again from the
        ' Select outcome below.
        LookupDataRowFromTable = Nothing

        Dim aspParam As SqlParameter
        Dim lstParams As New List(Of String)

        Try
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                ' Strings are quoted with every apostrophe doubled, so "O'Brien" becomes
                ' DepartmentName = 'O''Brien'. This branch runs before IsNumeric, so a numeric
                ' string such as "42" is still compared as text.
                If TypeOf aspParam.Value Is String Then
                    lstParams.Add(aspParam.ParameterName.Substring(1) & " = '" & CStr(aspParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf aspParam.Value Is Boolean Then
                    ' Boolean values are written as the quoted text True or False.
                    lstParams.Add(aspParam.ParameterName.Substring(1) & " = '" & CBool(aspParam.Value) & "'")
                ElseIf TypeOf aspParam.Value Is DateTime Then
                    ' Dates are placed between # signs, the date delimiter of DataColumn
                    ' expressions, and formatted with the invariant culture so the text does not
                    ' depend on the machine's regional settings.
                    lstParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, aspParam.ParameterName.Substring(1) & " = #{0}#", aspParam.Value))
                ElseIf IsNumeric(aspParam.Value) Then
                    ' Numbers use the invariant culture, so 12.5 stays "12.5" rather than "12,5"
                    ' under a comma-decimal locale. For example, @DepartmentID 7 gives
                    ' DepartmentID = 7.
                    lstParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, aspParam.ParameterName.Substring(1) & " = {0}", aspParam.Value))
                Else
                    ' Any other value type, such as a Guid, is refused with its type name. The
                    ' refusal is then wrapped by the handler below.
                    Throw New ApplicationException("Cannot select by data type '" & aspParam.Value.GetType.ToString & "' on field [" & aspParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Terms are joined with AND, so a row must satisfy every parameter to be selected.
            Dim drows As DataRow() = dtTable.Select(String.Join(" AND ", lstParams.ToArray))
            If drows Is Nothing OrElse drows.Length = 0 Then
                LookupDataRowFromTable = Nothing
            Else
                LookupDataRowFromTable = drows(0)
            End If

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.LookupDataRowFromTable: Error filtering data in table ""xDepartment"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Applies the same in-memory filter as LookupDataRowFromTable but returns every match in a new
    ''' table.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable(dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Clone copies the schema without rows, so a filter that matches nothing returns an empty
        ' table with the source's columns rather than Nothing.
        Dim ldtTable As DataTable = dtTable.Clone()
        Dim aspParam As SqlParameter
        Dim lstParams As New List(Of String)
        Dim drows As DataRow()
        Dim drResultRow As DataRow

        Try
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                End If
                If TypeOf aspParam.Value Is String Then
                    lstParams.Add(aspParam.ParameterName.Substring(1) & " = '" & CStr(aspParam.Value).Replace("'", "''") & "'")
                ElseIf TypeOf aspParam.Value Is Boolean Then
                    lstParams.Add(aspParam.ParameterName.Substring(1) & " = '" & CBool(aspParam.Value) & "'")
                ElseIf TypeOf aspParam.Value Is DateTime Then
                    lstParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.DateTimeFormat, aspParam.ParameterName.Substring(1) & " = #{0}#", aspParam.Value))
                ElseIf IsNumeric(aspParam.Value) Then
                    lstParams.Add(String.Format(Globalization.CultureInfo.InvariantCulture.NumberFormat, aspParam.ParameterName.Substring(1) & " = {0}", aspParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & aspParam.Value.GetType.ToString & "' on field [" & aspParam.ParameterName.Substring(1) & "]")
                End If
            Next

            ' Column names in the filter come from the parameter names with only the first
            ' character removed.
            drows = dtTable.Select(String.Join(" AND ", lstParams.ToArray))
            If drows IsNot Nothing Then
                For Each drResultRow In drows
                    ' ImportRow copies each row's values and row state into the clone, leaving the
                    ' source table unchanged.
                    ldtTable.ImportRow(drResultRow)
                Next
            End If

        Catch exThreadAbort As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException(
                "clsxDepartment.LookupDataTableFromTable: Error filtering data in table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return ldtTable
    End Function
#End Region

#Region "GetID Methods"
    ''' <summary>
    ''' Check whether ID exists in the xDepartment table
    ''' </summary>
    ''' <param name="lngDepartmentID"></param>
    ''' <returns>DepartmentID</returns>
    ''' <remarks>returns 0 (zero) if does not exist</remarks>
    Friend Shared Function CheckID(cnn As SqlConnection, lngDepartmentID As Long) As Long
        Dim strSQL As String
        Dim cmdCheckID As SqlCommand
        Dim dr As SqlDataReader
        ' Assigning Nothing to a Long gives 0, which stays the result when no row is read.
        Dim lngExistingID As Long = Nothing

        strSQL = "SELECT DepartmentID FROM xDepartment WHERE (DepartmentID = @DepartmentID)"
        cmdCheckID = New SqlCommand(strSQL, cnn)
        cmdCheckID.Parameters.AddWithValue("@DepartmentID", lngDepartmentID).Value = lngDepartmentID
        ' cnn must already be open, because ExecuteReader does not open it. The reader must be
        ' closed before the connection runs another command, unless MARS is enabled.
        dr = cmdCheckID.ExecuteReader
        ' Only one row is consumed; Exit While stops after the first value.
        While dr.Read
            lngExistingID = dr(0)
            Exit While
        End While
        dr.Close()
        Return lngExistingID
    End Function

    ''' <summary>
    ''' Finds the key for a department name on the caller's open connection. When no row has that
    ''' name, it creates the department with the first three characters of the name as its code. For
    ''' example, "Finance" is inserted with code "Fin" and its new key is returned. The reader is
    ''' closed before the insert because the connection cannot run another command while a reader is
    ''' open, unless MARS is enabled.
    ''' </summary>
    Friend Shared Function GetID(cnn As SqlConnection, strDepartmentName As String) As Long
        Dim strSQL As String
        Dim cmdGetID As SqlCommand
        Dim dr As SqlDataReader
        Dim lngDepartmentID As Long = Nothing

        strSQL = "SELECT DepartmentID FROM xDepartment WHERE (DepartmentName = @DepartmentName)"
        cmdGetID = New SqlCommand(strSQL, cnn)
        cmdGetID.Parameters.AddWithValue("@DepartmentName", strDepartmentName)
        dr = cmdGetID.ExecuteReader
        While dr.Read
            ' The first matching row supplies the key; Exit While leaves the loop after it.
            lngDepartmentID = dr(0)
            Exit While
        End While
        dr.Close()

        ' Comparing a Long with Nothing compares it with 0, the value left when no row was read.
        If lngDepartmentID = Nothing Then
            ' Mid takes at most three characters, so "HR" keeps the code "HR". The insert runs on
            ' cnn without a transaction argument and returns the new identity value.
            lngDepartmentID = Insert(cnn, Mid(strDepartmentName, 1, 3), strDepartmentName)
        End If

        Return lngDepartmentID
    End Function

    ''' <summary>
    ''' Self-connecting version of the find-or-create lookup. The loop reads every matching row
    ''' without exiting early, so when several departments share a name, the last key read is
    ''' returned; the connection overload keeps the first.
    ''' </summary>
    Friend Shared Function GetID(strDepartmentName As String) As Long
        Dim strSQL As String
        Dim cmdGetID As SqlCommand
        Dim drDataReader As SqlDataReader
        Dim lngReturnValue As Long = 0

        strSQL = "SELECT DepartmentID FROM xDepartment WHERE (DepartmentName = @DepartmentName)"

        Using cnn As New SqlConnection(gConnectionString)
            ' The command is created before Open, since only ExecuteReader needs the connection to
            ' be open.
            cmdGetID = New SqlCommand(strSQL, cnn)
            cnn.Open()
            cmdGetID.Parameters.AddWithValue("@DepartmentName", strDepartmentName)
            drDataReader = cmdGetID.ExecuteReader
            While drDataReader.Read
                lngReturnValue = drDataReader(0)
            End While
            drDataReader.Close()
            ' The insert reuses the still-open cnn after the reader is closed, so the lookup and
            ' the insert share one connection, with no transaction joining them.
            If lngReturnValue = 0 Then
                lngReturnValue = Insert(cnn, Mid(strDepartmentName, 1, 3), strDepartmentName)
            End If
            cnn.Close()
        End Using
        Return lngReturnValue
    End Function

    ''' <summary>
    ''' Lookup only: returns -1 when the name is absent, whereas GetID creates the row. -1 serves as
    ''' the no-match marker. Like GetID(strDepartmentName), it keeps the last matching key when the
    ''' name occurs more than once.
    ''' </summary>
    Friend Shared Function GetIDNoInsert(strDepartmentName As String) As Long
        Dim strSQL As String
        Dim cmdGetID As SqlCommand
        Dim drDataReader As SqlDataReader
        Dim lngReturnValue As Long = -1

        strSQL = "SELECT DepartmentID FROM xDepartment WHERE (DepartmentName = @DepartmentName)"

        Using cnn As New SqlConnection(gConnectionString)
            cmdGetID = New SqlCommand(strSQL, cnn)
            cnn.Open()
            cmdGetID.Parameters.AddWithValue("@DepartmentName", strDepartmentName)
            drDataReader = cmdGetID.ExecuteReader
            While drDataReader.Read
                lngReturnValue = drDataReader(0)
            End While
            drDataReader.Close()
            cnn.Close()
        End Using
        Return lngReturnValue
    End Function
#End Region

#Region "WCF Web Service Methods"
    Friend Shared Function Insert(strDepartmentCode As String, _
                                  strDepartmentName As String, _
                                  gDepartmentGuid As Guid) As Long
        Dim _lngDepartmentID As Long

        Try
            Dim strSQL As String = "INSERT INTO [xDepartment] ([DepartmentCode], [DepartmentName], [DepartmentGuid]) VALUES (@DepartmentCode, @DepartmentName, @DepartmentGuid)"

            Using cnn As New SqlConnection(gConnectionString)
                cnn.Open()

                Using cmdInsert = New SqlCommand(strSQL, cnn)
                    cmdInsert.Parameters.Add("@DepartmentCode", SqlDbType.NVarChar).Value = strDepartmentCode
                    cmdInsert.Parameters.Add("@DepartmentName", SqlDbType.NVarChar).Value = strDepartmentName
                    ' The Guid is sent with SqlDbType.UniqueIdentifier, matching the .NET Guid
                    ' type, so no conversion from text is involved.
                    cmdInsert.Parameters.Add("@DepartmentGuid", SqlDbType.UniqueIdentifier).Value = gDepartmentGuid

                    cmdInsert.ExecuteNonQuery()
                End Using

                Using cmdInsert = New SqlCommand("SELECT @@Identity", cnn)
                    ' The identity read shares the insert's connection and session, so it reports
                    ' the row written just above.
                    _lngDepartmentID = cmdInsert.ExecuteScalar
                End Using

                cnn.Close()
            End Using

        Catch ex As Exception
            Throw New ApplicationException( _
                "clsxDepartment.Insert: Error inserting record to table ""xDepartment"": " & _
                ex.Message, ex)
        End Try

        Return _lngDepartmentID
    End Function
#End Region

End Class
