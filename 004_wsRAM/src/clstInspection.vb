Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient

    ''' <summary>
    ''' Shared data-access helpers for the [tInspection] table. Overloads come in three groups.
    ''' Those without a connection open one from ApplicationVariables.gConnectionString and close
    ''' it. Those taking scConnection use the caller's open connection and leave it open. Those also
    ''' taking stTransaction run inside the caller's transaction. Every failure except
    ''' ThreadAbortException comes out as an ApplicationException naming the method, with the
    ''' original in InnerException.
    ''' </summary>
    Friend NotInheritable Class clstInspection

        ''' <summary>
        ''' Whitelist for sorting. Only names from this list are ever written into an ORDER BY
        ''' clause. A column added to tInspection cannot be sorted on until it is added here.
        ''' </summary>
        Private Shared ReadOnly astrOrderByColumns() As String = _
            {"InspectionID", "AssetID", "InspectionDate", "InspectionKey", "InspectionValue", "UserID"}

        ''' <summary>
        ''' Builds an ORDER BY list from a comma-separated list of tInspection column names,
        ''' each optionally bracketed or prefixed with the table name and followed by ASC or DESC.
        ''' </summary>
        Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
            ' Holds one finished term per comma-separated item, already bracketed and with its
            ' direction.
            Dim alTerms As New List(Of String)

            ' A Nothing argument throws NullReferenceException here. Every caller runs this inside
            ' its Try, so the caller receives it as an ApplicationException.
            For Each strTerm As String In strOrderBy.Split(","c)
                ' The term is split on spaces, tabs and line breaks, so extra whitespace around a
                ' name or direction is harmless. Because of this split, a column name containing a
                ' space can never be given.
                Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, _
                                                          StringSplitOptions.RemoveEmptyEntries)
                ' This rejects an empty term and any term with more than a name and a direction.
                ' An empty or all-blank sort string fails here, and so do "AssetID,,UserID", a
                ' trailing comma, and "AssetID DESC X".
                If astrParts.Length = 0 OrElse astrParts.Length > 2 Then _
                    Throw New ArgumentException("Invalid sort expression: " & strOrderBy)

                Dim strColumn As String = astrParts(0)
                ' The table prefix is removed before the brackets. That way
                ' "[tInspection].[UserID]" and "tInspection.[UserID]" both reduce to UserID. Any
                ' other table prefix stays in place and then fails the list lookup.
                If strColumn.StartsWith("[tInspection].", StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strColumn.Substring("[tInspection].".Length)
                ElseIf strColumn.StartsWith("tInspection.", StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strColumn.Substring("tInspection.".Length)
                End If
                ' The Length > 2 test keeps "[]" from turning into an empty name. It stays "[]",
                ' matches nothing, and throws below.
                If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then _
                    strColumn = strColumn.Substring(1, strColumn.Length - 2)

                Dim strMatch As String = Nothing
                ' The list names are distinct, so at most one can match. The loop runs to the end
                ' without an Exit For and gives the same result.
                For Each strName As String In astrOrderByColumns
                    If String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strName
                Next
                ' The name written to SQL is the list's own spelling, not the caller's text. For
                ' example, "assetid" is emitted as [AssetID].
                If strMatch Is Nothing Then _
                    Throw New ArgumentException("Invalid sort column: " & astrParts(0))

                ' This produces "[" & name & "]". For example, "tInspection.InspectionDate"
                ' becomes [InspectionDate].
                Dim strTermSQL As String = Chr(91) & strMatch & Chr(93)
                ' With no direction word, nothing is appended, and SQL Server sorts ascending.
                If astrParts.Length = 2 Then
                    If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                        strTermSQL &= " ASC"
                    ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                        strTermSQL &= " DESC"
                    Else
                        ' Only ASC and DESC are accepted, in any letter case. "DESCENDING" or "up"
                        ' throws.
                        Throw New ArgumentException("Invalid sort direction: " & astrParts(1))
                    End If
                End If
                alTerms.Add(strTermSQL)
            Next

            ' Worked example: " inspectiondate desc ,tInspection.AssetID" returns
            ' "[InspectionDate] DESC, [AssetID]". Terms keep the caller's order, so the first term
            ' is the primary sort key.
            Return String.Join(", ", alTerms.ToArray)
        End Function

#Region " Insert Methods "

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <returns>
        ''' A Guid containing the new value for the InspectionID column.
        ''' </returns>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function Insert(ByVal intAssetID As Nullable(Of Int32), _
                                      ByVal dtInspectionDate As Nullable(Of DateTime), _
                                      ByVal strInspectionKey As String, _
                                      ByVal strInspectionValue As String, _
                                      ByVal intUserID As Nullable(Of Int32)) _
                                      As Guid
            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                ' The Guid is created before connecting, so the value returned is exactly the one
                ' written. If the insert fails, the exception replaces the return and the Guid is
                ' never handed out.
                Dim gdInspectionID As Guid = _
                    Guid.NewGuid()

                ' This overload owns its connection. The Using blocks close and dispose it even
                ' when the command throws.
                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()
                    Using scCommand As New SqlCommand(strSQL, scConnection)
                        scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = gdInspectionID

                        ' A Nullable without a value is sent as DBNull, so the column gets NULL.
                        ' If the column does not allow NULL, the insert fails and is reported
                        ' below.
                        If Not intAssetID.HasValue Then
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                        End If

                        ' SqlDbType.DateTime accepts only the SQL Server datetime range and rounds
                        ' to about 3 ms. A value such as DateTime.MinValue makes the command fail.
                        If Not dtInspectionDate.HasValue Then
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                        End If

                        ' Nothing becomes NULL, but an empty string is stored as an empty string.
                        ' The two do not match each other in later lookups. No Size is set, so
                        ' SqlClient takes the length from the value.
                        If strInspectionKey Is Nothing Then
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                        End If

                        If strInspectionValue Is Nothing Then
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                        End If

                        If Not intUserID.HasValue Then
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                        End If

                        ' No row count is checked. Any server error, such as a NULL in a column
                        ' that forbids it, arrives as an exception and is wrapped below.
                        scCommand.ExecuteNonQuery()
                    End Using

                    ' Close returns the connection to the pool here. Dispose does the same if an
                    ' exception skips this line.
                    scConnection.Close()
                End Using

                Return gdInspectionID

            Catch threadEx As System.Threading.ThreadAbortException

                ' ThreadAbortException is caught first so it passes through unwrapped instead of
                ' becoming an ApplicationException. The runtime re-raises it at the end of the
                ' catch in any case.
                Throw

            Catch ex As System.Exception

                ' Every other failure is wrapped with the method and table name. The original
                ' exception stays in InnerException.
                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Function

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.
        ''' (If you pass Guid.NewGuid(), a new Guid is not generated automatically and passed
        ''' back to the caller. Use the overload of Insert that returns a Guid if that behavior
        ''' is desired.)
        ''' </param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Insert(ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))
            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()
                    Using scCommand As New SqlCommand(strSQL, scConnection)
                        ' The caller's Guid is written exactly as passed. Nothing here checks it,
                        ' so a repeated value is left for the database to accept or reject.
                        scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                        If Not intAssetID.HasValue Then
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                        End If

                        If Not dtInspectionDate.HasValue Then
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                        End If

                        If strInspectionKey Is Nothing Then
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                        End If

                        If strInspectionValue Is Nothing Then
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                        End If

                        If Not intUserID.HasValue Then
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                        End If

                        scCommand.ExecuteNonQuery()
                    End Using

                    ' The connection is returned to the pool here, or by Dispose if the command
                    ' threw.
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <returns>
        ''' A Guid containing the new value for the InspectionID column.
        ''' </returns>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                      ByVal intAssetID As Nullable(Of Int32), _
                                      ByVal dtInspectionDate As Nullable(Of DateTime), _
                                      ByVal strInspectionKey As String, _
                                      ByVal strInspectionValue As String, _
                                      ByVal intUserID As Nullable(Of Int32)) _
                                      As Guid

            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                Dim gdInspectionID As Guid = _
                    Guid.NewGuid()

                ' The caller owns scConnection: it must already be open, and it is left open. If a
                ' transaction is pending on it, use the SqlTransaction overload instead, because
                ' SqlClient rejects a command on that connection when its Transaction is not set.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = gdInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                ' The Guid is returned only after ExecuteNonQuery succeeded.
                Return gdInspectionID

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Function

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.
        ''' (If you pass Guid.NewGuid(), a new Guid is not generated automatically and passed
        ''' back to the caller. Use the overload of Insert that returns a Guid if that behavior
        ''' is desired.)
        ''' </param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))

            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                ' The caller's open connection is used and left open. The Guid is written as
                ' passed, with no check here.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <returns>
        ''' A Guid containing the new value for the InspectionID column.
        ''' </returns>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function Insert(ByVal scConnection As SqlConnection, _
                                      ByVal stTransaction As SqlTransaction, _
                                      ByVal intAssetID As Nullable(Of Int32), _
                                      ByVal dtInspectionDate As Nullable(Of DateTime), _
                                      ByVal strInspectionKey As String, _
                                      ByVal strInspectionValue As String, _
                                      ByVal intUserID As Nullable(Of Int32)) _
                                      As Guid

            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                Dim gdInspectionID As Guid = _
                    Guid.NewGuid()

                ' The command joins stTransaction, which must belong to scConnection. The row is
                ' not final until the caller commits, and a rollback removes it.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = gdInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

                ' This Guid is handed back before any commit. After a rollback it names no stored
                ' row.
                Return gdInspectionID

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Function

        ''' <summary>
        ''' Inserts a new record into the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.
        ''' (If you pass Guid.NewGuid(), a new Guid is not generated automatically and passed
        ''' back to the caller. Use the overload of Insert that returns a Guid if that behavior
        ''' is desired.)
        ''' </param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always inserts a new record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Insert(ByVal scConnection As SqlConnection, _
                                 ByVal stTransaction As SqlTransaction, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))

            Try

                Const strSQL As String = _
                    "INSERT INTO [tInspection] " & _
                    "([InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]) " & _
                    "VALUES (@InspectionID, @AssetID, @InspectionDate, @InspectionKey, @InspectionValue, @UserID)"

                ' The command runs inside stTransaction. The caller's Guid is written as passed
                ' and is undone with a rollback.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Insert: Error inserting record to table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

#End Region

#Region " Update Methods "

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))
            Try

                Const strSQL As String = _
                    "UPDATE [tInspection] SET " & _
                    "[AssetID] = @AssetID, " & _
                    "[InspectionDate] = @InspectionDate, " & _
                    "[InspectionKey] = @InspectionKey, " & _
                    "[InspectionValue] = @InspectionValue, " & _
                    "[UserID] = @UserID " & _
                    "WHERE [InspectionID] = @InspectionID"

                ' This overload owns its connection. It is closed by the Using blocks even on
                ' failure.
                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()
                    Using scCommand As New SqlCommand(strSQL, scConnection)
                        ' The key appears only in WHERE, so InspectionID itself is never changed.
                        ' If no row has this key, zero rows are affected and no error is raised.
                        scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                        ' Every column is overwritten, and a Nothing argument sets its column to
                        ' NULL rather than keeping the old value. To change only some columns, use
                        ' the SqlParameter overload.
                        If Not intAssetID.HasValue Then
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                        End If

                        If Not dtInspectionDate.HasValue Then
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                        End If

                        If strInspectionKey Is Nothing Then
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                        End If

                        If strInspectionValue Is Nothing Then
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                        End If

                        If Not intUserID.HasValue Then
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                        End If

                        ' The affected-row count is discarded.
                        scCommand.ExecuteNonQuery()
                    End Using

                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the pk value of the row to be updated.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to update in the row. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal guidInspectionID As Guid, ByVal ParamArray aspParams() As SqlParameter)
            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                ' Each parameter becomes one SET item named after itself: "@InspectionValue" gives
                ' "[InspectionValue] = @InspectionValue". Only the leading "@" is checked here.
                ' Whether the column exists is decided by the server when the command runs.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.TrimStart(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next

                ' Example with @AssetID and @UserID: "UPDATE [tInspection] SET [AssetID] =
                ' @AssetID, [UserID] = @UserID WHERE [InspectionID] = @InspectionID". Columns not
                ' passed keep their current values.
                strSQL = "UPDATE [tInspection] SET " & _
                    String.Join(", ", alParams.ToArray) & _
                    " WHERE [InspectionID] = @InspectionID"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()
                    Using scCommand As New SqlCommand(strSQL, scConnection)
                        ' The key parameter is added before the caller's parameters.
                        scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID
                        ' AddRange attaches the caller's own SqlParameter objects. SqlClient
                        ' allows a parameter in only one command's collection, so pass new
                        ' SqlParameter objects on every call.
                        scCommand.Parameters.AddRange(aspParams)
                        ' The affected-row count is not checked. An unknown InspectionID updates
                        ' nothing and raises no error.
                        scCommand.ExecuteNonQuery()
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))
            Try

                Const strSQL As String = _
                    "UPDATE [tInspection] SET " & _
                    "[AssetID] = @AssetID, " & _
                    "[InspectionDate] = @InspectionDate, " & _
                    "[InspectionKey] = @InspectionKey, " & _
                    "[InspectionValue] = @InspectionValue, " & _
                    "[UserID] = @UserID " & _
                    "WHERE [InspectionID] = @InspectionID"

                ' The caller's open connection is used and left open. As in the other full
                ' updates, a Nothing argument clears its column.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the pk value of the row to be updated.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to update in the row. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal ParamArray aspParams() As SqlParameter)
            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                ' Same SET list rule as the connection-less overload: "@Col" becomes "[Col] =
                ' @Col", and only the leading "@" is checked.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.TrimStart(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next

                strSQL = "UPDATE [tInspection] SET " & _
                    String.Join(", ", alParams.ToArray) & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The caller owns scConnection: it must already be open, and it is left open here.
                ' If a transaction is pending on it, use the SqlTransaction overload instead,
                ' because SqlClient rejects commands on such a connection when their Transaction
                ' is not set.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID
                    ' The caller's SqlParameter objects become part of this command. Build new
                    ' ones for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <param name="intAssetID">An Int32 containing the value for the AssetID column.</param>
        ''' <param name="dtInspectionDate">A DateTime containing the value for the InspectionDate column.</param>
        ''' <param name="strInspectionKey">A String containing the value for the InspectionKey column.</param>
        ''' <param name="strInspectionValue">A String containing the value for the InspectionValue column.</param>
        ''' <param name="intUserID">An Int32 containing the value for the UserID column.</param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                                 ByVal stTransaction As SqlTransaction, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal intAssetID As Nullable(Of Int32), _
                                 ByVal dtInspectionDate As Nullable(Of DateTime), _
                                 ByVal strInspectionKey As String, _
                                 ByVal strInspectionValue As String, _
                                 ByVal intUserID As Nullable(Of Int32))
            Try

                Const strSQL As String = _
                    "UPDATE [tInspection] SET " & _
                    "[AssetID] = @AssetID, " & _
                    "[InspectionDate] = @InspectionDate, " & _
                    "[InspectionKey] = @InspectionKey, " & _
                    "[InspectionValue] = @InspectionValue, " & _
                    "[UserID] = @UserID " & _
                    "WHERE [InspectionID] = @InspectionID"

                ' The command runs inside stTransaction, which must belong to scConnection. All
                ' five value columns are overwritten, and Nothing becomes NULL.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID

                    If Not intAssetID.HasValue Then
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetID", SqlDbType.Int).Value = intAssetID
                    End If

                    If Not dtInspectionDate.HasValue Then
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionDate", SqlDbType.DateTime).Value = dtInspectionDate
                    End If

                    If strInspectionKey Is Nothing Then
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionKey", SqlDbType.NVarChar).Value = strInspectionKey
                    End If

                    If strInspectionValue Is Nothing Then
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InspectionValue", SqlDbType.NVarChar).Value = strInspectionValue
                    End If

                    If Not intUserID.HasValue Then
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@UserID", SqlDbType.Int).Value = intUserID
                    End If

                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Updates a record in the tInspection table.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the pk value of the row to be updated.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to update in the row. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <remarks>
        ''' This method always updates an existing record.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                                 ByVal stTransaction As SqlTransaction, _
                                 ByVal guidInspectionID As Guid, _
                                 ByVal ParamArray aspParams() As SqlParameter)
            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                ' Same SET list rule: "@Col" becomes "[Col] = @Col", and only the leading "@" is
                ' checked.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.TrimStart(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next

                strSQL = "UPDATE [tInspection] SET " & _
                    String.Join(", ", alParams.ToArray) & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The command runs inside stTransaction, which must belong to scConnection. The
                ' change is undone if the caller rolls back.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                    scCommand.Parameters.Add("@InspectionID", SqlDbType.UniqueIdentifier).Value = guidInspectionID
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Update: Error updating record in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

#End Region

#Region " GetDataRow Methods "

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow() As DataRow
            ' This stays Nothing when the table has no rows, and that is what the caller receives.
            Dim drRow As DataRow = Nothing

            Try

                ' No WHERE clause and no ORDER BY are used, so which row comes first is up to the
                ' server.
                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            Using dt As New DataTable("tInspection")

                                scAdapter.Fill(dt)
                                ' Only the first row is kept, but Fill still reads every row of
                                ' the table.
                                If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
            ' This stays Nothing when no row matches the filter.
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' Example with @AssetID = 12 and @UserID = 3: "... FROM [tInspection] WHERE
                ' [AssetID] = @AssetID AND [UserID] = @UserID". A parameter whose Value is DBNull
                ' gives "= NULL", which matches no row under SQL Server's default ANSI_NULLS.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                ' With no parameters, the WHERE clause is left out and the whole table is read.
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        ' The caller's SqlParameter objects become part of this command. Pass new
                        ' ones for each call.
                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            Using dt As New DataTable("tInspection")

                                scAdapter.Fill(dt)
                                ' Without ORDER BY, the first matching row is whichever the server
                                ' returns first.
                                If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' This works like GetDataRow with parameters, with one difference. A parameter whose Value
        ''' is a String is compared with LIKE, so the caller supplies any % or _ wildcards. All
        ''' other values use =. It returns the first row found, or Nothing.
        ''' </summary>
        Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    ' TypeName gives "String" only for a String value. Nothing, DBNull, Char and
                    ' numbers take the = branch. Example: @InspectionKey = "Brake%" gives
                    ' "[InspectionKey] LIKE @InspectionKey", which matches keys that begin with
                    ' Brake. A string with no wildcard acts as equality, but any %, _ or [ inside
                    ' it is still read as a pattern.
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                ' Example with @InspectionKey = "Brake%" and @AssetID = 12: "WHERE [InspectionKey]
                ' LIKE @InspectionKey AND [AssetID] = @AssetID".
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            Using dt As New DataTable("tInspection")

                                scAdapter.Fill(dt)
                                If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal guidInspectionID As Guid) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        ' AddWithValue infers UniqueIdentifier from the Guid type. The result is
                        ' one row, or Nothing when the key is absent.
                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            Using dt As New DataTable("tInspection")

                                scAdapter.Fill(dt)
                                If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The caller's open connection is used and left open. The same parameter rules
                ' apply as in the connection-less overload.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' This is GetDataRowLike on the caller's open connection, which is left open. Strings
        ''' match with LIKE and other values with =. It returns the first row found, or Nothing.
        ''' </summary>
        Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal guidInspectionID As Guid) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The caller's open connection is used and left open. The result is Nothing when
                ' the key is absent.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' This is GetDataRowLike inside the caller's transaction. stTransaction must belong to
        ''' scConnection. Strings match with LIKE and other values with =.
        ''' </summary>
        Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
                                              ByVal stTransaction As SqlTransaction, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

        ''' <summary>
        ''' Gets a class level DataRow containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataRow</returns>
        ''' <remarks>
        ''' IMPORTANT: The row is bound to a temporary DataTable and will be discarded when this
        ''' method exits. This method is for convenience in retrieving a single row. This row's field values may 
        ''' changed, but AcceptChanges() cannot be called against this specific DataRow instance.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal guidInspectionID As Guid) As DataRow
            Dim drRow As DataRow = Nothing

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The command runs inside stTransaction, so it can read a row the same transaction
                ' inserted but has not committed.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        Using dt As New DataTable("tInspection")

                            scAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then drRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataRow: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return drRow
        End Function

#End Region

#Region " GetDataTable Methods "

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable() As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            ' The returned table is named tInspection and belongs to the caller.
                            ' It is not disposed here.
                            dtTable = New DataTable("tInspection")

                            ' Rows arrive in whatever order the server returns them, because no
                            ' ORDER BY is given.
                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This works like GetDataTable with a sort added. strOrderBy is checked by BuildOrderBy:
        ''' for example, "InspectionDate DESC" gives "ORDER BY [InspectionDate] DESC".
        ''' </summary>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
            Dim dtTable As DataTable

            Try
                ' The sort is checked first, inside Try. A rejected expression therefore never
                ' opens a connection, and it surfaces as an ApplicationException wrapping the
                ' ArgumentException.
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is the filtered form of GetDataTableSort. Parameters give = conditions joined with
        ''' AND, and strOrderBy goes through BuildOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                ' ORDER BY must follow WHERE, so it is appended after the filter.
                strSQL &= " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This returns all matching rows in a new table named tInspection. A String value is
        ''' compared with LIKE using the caller's wildcards, and other values use =.
        ''' </summary>
        Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is GetDataTableLike with a sort checked by BuildOrderBy. A rejected sort throws
        ''' before any connection opens.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                ' The sort is appended after the LIKE/= filter, as SQL requires.
                strSQL &= " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This returns a table holding the row with this InspectionID. When no row has it, the
        ''' table is empty but still has its columns.
        ''' </summary>
        Friend Shared Function GetDataTable(ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is a key lookup with ORDER BY applied to its result. The sort string is still
        ''' checked by BuildOrderBy and can still make the call fail.
        ''' </summary>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID" & _
                    " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dtTable = New DataTable("tInspection")

                            scAdapter.Fill(dtTable)
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The caller's open connection is used and left open. The returned table belongs
                ' to the caller.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
            ' strOrderBy is checked by BuildOrderBy before the query is built.
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                ' The caller's open connection is used and left open. WHERE comes before ORDER BY.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is GetDataTableLike on the caller's open connection, which is left open. Strings
        ''' match with LIKE and other values with =.
        ''' </summary>
        Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is GetDataTableLikeSort on the caller's open connection, which is left open. The
        ''' sort goes through BuildOrderBy.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The caller's open connection is used and left open. The result is an empty table
                ' when the key is absent.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID" & _
                    " ORDER BY " & strOrderBy

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction) As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                ' The command runs inside stTransaction. The sort was already checked by
                ' BuildOrderBy.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is GetDataTableLike inside the caller's transaction. Strings match with LIKE and
        ''' other values with =.
        ''' </summary>
        Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' This is GetDataTableLikeSort inside the caller's transaction. The sort goes through
        ''' BuildOrderBy first.
        ''' </summary>
        Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                    ByVal scConnection As SqlConnection, _
                                                    ByVal stTransaction As SqlTransaction, _
                                                    ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, _
                                            ByVal stTransaction As SqlTransaction, _
                                            ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The command runs inside stTransaction, so a row this transaction inserted is
                ' visible to it.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

        ''' <summary>
        ''' Gets a class level DataTable containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataTable</returns>
        ''' <remarks>
        ''' Your client code may add a new row to the table returned. If the row includes primary
        ''' key fields, they must be unique. (They must be treated as non-nullable fields even
        ''' if the table schema permits them to be null.)
        ''' If the new row supplies valid values, you may submit changes against this table.
        ''' If submitted, a new record will be created in the underlying database table.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlConnection, _
                                                ByVal stTransaction As SqlTransaction, _
                                                ByVal guidInspectionID As Guid) As DataTable
            Dim dtTable As DataTable

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID" & _
                    " ORDER BY " & strOrderBy

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dtTable = New DataTable("tInspection")

                        scAdapter.Fill(dtTable)
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataTable: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dtTable
        End Function

#End Region

#Region " GetDataSet Methods "

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet() As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            ' The DataSet belongs to the caller. This method does not dispose it.
                            dsDataSet = New DataSet

                            ' Fill creates a table named tInspection, with its columns, even when
                            ' no rows come back. An empty result is therefore that table with zero
                            ' rows, not a DataSet without tables.
                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSet with a sort checked by BuildOrderBy. A rejected sort throws before
        ''' any connection opens.
        ''' </summary>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is the filtered form of GetDataSetSort. Parameters give = conditions joined with
        ''' AND, and the sort comes after WHERE.
        ''' </summary>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This returns all matching rows in table tInspection of a new DataSet. Strings match with
        ''' LIKE using the caller's wildcards, and other values use =.
        ''' </summary>
        Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSetLike with a sort checked by BuildOrderBy.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            ' When the key is absent, the tInspection table is still created, with
                            ' zero rows.
                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is the key lookup of GetDataSet(Guid) with a sort checked by BuildOrderBy.
        ''' </summary>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID" & _
                    " ORDER BY " & strOrderBy

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                ' This runs the same query as GetDataSet(Guid). Only the method name in the error
                ' message differs.
                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve existing records by their key values 
        ''' when you suspect the record may not yet exist. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            ' When nothing matches, the DataSet still holds a tInspection table
                            ' with zero rows, so check Rows.Count rather than Tables.Count.
                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetRecord with LIKE for String values and = for all others. The result is table
        ''' tInspection of a new DataSet, with zero rows when nothing matches.
        ''' </summary>
        Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.AddRange(aspParams)

                        Using scAdapter As New SqlDataAdapter(scCommand)
                            dsDataSet = New DataSet

                            scAdapter.Fill(dsDataSet, "tInspection")
                        End Using
                    End Using
                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                ' The caller's open connection is used and left open. The sort was already checked
                ' by BuildOrderBy.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                ' The caller's open connection is used and left open. WHERE comes before ORDER BY.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using


            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSetLike on the caller's open connection, which is left open.
        ''' </summary>
        Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSetLikeSort on the caller's open connection, which is left open. The sort
        ''' goes through BuildOrderBy.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                  ByVal scConnection As SqlConnection, _
                                                  ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using


            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve a record by its key value. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                          ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The caller's open connection is used and left open. An absent key gives a
                ' tInspection table with zero rows.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve existing records by their key values 
        ''' when you suspect the record may not yet exist. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID" & _
                    " ORDER BY " & strOrderBy

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve a record by its key value. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                         ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' This runs the same query as GetDataSet(scConnection, Guid). Only the method name
                ' in the error message differs.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet
                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve existing records by their key values 
        ''' when you suspect the record may not yet exist. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The caller's open connection is used and left open.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetRecordLike on the caller's open connection, which is left open.
        ''' </summary>
        Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal stTransaction As SqlTransaction) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " ORDER BY " & strOrderBy

                ' The command runs inside stTransaction. The sort was already checked by
                ' BuildOrderBy.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlConnection, _
                                              ByVal stTransaction As SqlTransaction, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSetLike inside the caller's transaction.
        ''' </summary>
        Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, _
                                              ByVal stTransaction As SqlTransaction, _
                                              ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetDataSetLikeSort inside the caller's transaction. The sort goes through
        ''' BuildOrderBy first.
        ''' </summary>
        Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                                  ByVal scConnection As SqlConnection, _
                                                  ByVal stTransaction As SqlTransaction, _
                                                  ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try
                strOrderBy = BuildOrderBy(strOrderBy)

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")
                strSQL &= " ORDER BY " & strOrderBy

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Your client code may add a new DataTable or add a new row to the 
        ''' existing tInspection table included in the DataSet.
        ''' DataTables added must be populated and their primary key fields set 
        ''' before they can be used. If you add a row to the tInspection table's
        ''' Rows collection, the row's primary key values must be unique. 
        ''' The new row's primary key values cannot be null. If the new row has valid 
        ''' values, you may submit changes against the DataSet.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, _
                                          ByVal stTransaction As SqlTransaction, _
                                          ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetDataSet: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve existing records by their key values 
        ''' when you suspect the record may not yet exist. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction, _
                                         ByVal guidInspectionID As Guid) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim strSQL As String = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]" & _
                    " WHERE [InspectionID] = @InspectionID"

                ' This runs the same query as GetDataSet(scConnection, stTransaction, Guid). Only
                ' the method name in the error message differs.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' Gets a class level DataSet containing data from one or more rows of tInspection.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="stTransaction">The SqlTransaction to run the command against.</param>
        ''' <param name="aspParams">
        ''' An array of SqlParameters containing the values to search by. 
        ''' SqlParameter.ParameterName values must align with the table's actual column
        ''' names (with "@" prepended), otherwise the command will fail.
        ''' </param>
        ''' <returns>DataSet</returns>
        ''' <remarks>
        ''' Use this method to retrieve existing records by their key values 
        ''' when you suspect the record may not yet exist. This method returns 
        ''' an empty DataSet if no matching record exists.
        ''' </remarks>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, _
                                         ByVal stTransaction As SqlTransaction, _
                                         ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                ' The command runs inside stTransaction, which must belong to scConnection.
                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

        ''' <summary>
        ''' This is GetRecordLike inside the caller's transaction. Strings match with LIKE and other
        ''' values with =.
        ''' </summary>
        Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, _
                                             ByVal stTransaction As SqlTransaction, _
                                             ByVal ParamArray aspParams() As SqlParameter) As DataSet
            Dim dsDataSet As DataSet

            Try

                Dim scParam As SqlParameter
                Dim alParams As New List(Of String)
                Dim strSQL As String

                strSQL = _
                    "SELECT [InspectionID], [AssetID], [InspectionDate], [InspectionKey], [InspectionValue], [UserID]" & _
                    " FROM [tInspection]"

                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeName(scParam.Value) = "String" Then
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " LIKE " & scParam.ParameterName)
                    Else
                        alParams.Add(Chr(91) & scParam.ParameterName.Trim(Chr(64)) & Chr(93) & " = " & scParam.ParameterName)
                    End If
                Next
                If alParams.Count > 0 Then strSQL &= " WHERE " & Join(alParams.ToArray, " AND ")

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.AddRange(aspParams)

                    Using scAdapter As New SqlDataAdapter(scCommand)
                        dsDataSet = New DataSet

                        scAdapter.Fill(dsDataSet, "tInspection")
                    End Using
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.GetRecord: Error retrieving data from table ""tInspection"": " & ex.Message, ex)

            End Try

            Return dsDataSet
        End Function

#End Region

#Region " Delete Methods "

        ''' <summary>
        ''' Deletes a record from the tInspection table by its primary key.
        ''' </summary>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Delete(ByVal guidInspectionID As Guid)
            Try

                Const strSQL As String = _
                    "DELETE FROM [tInspection] " & _
                    "WHERE [InspectionID] = @InspectionID"

                ' This overload owns its connection. It is closed by the Using blocks even on
                ' failure.
                Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                    scConnection.Open()

                    Using scCommand As New SqlCommand(strSQL, scConnection)
                        scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)
                        ' Deleting a key that is not present affects zero rows and raises no
                        ' error.
                        scCommand.ExecuteNonQuery()
                    End Using

                    scConnection.Close()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Delete: Error deleting data from table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' Deletes a record from the tInspection table by its primary key.
        ''' </summary>
        ''' <param name="scConnection">The SqlConnection to run the command against. This SqlConnection must already be opened.</param>
        ''' <param name="guidInspectionID">A Guid containing the value for the InspectionID column.</param>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                                 ByVal guidInspectionID As Guid)
            Try

                Const strSQL As String = _
                    "DELETE FROM [tInspection] " & _
                    "WHERE [InspectionID] = @InspectionID"

                ' The caller's open connection is used and left open. An absent key deletes
                ' nothing, silently.
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)
                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Delete: Error deleting data from table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

        ''' <summary>
        ''' This deletes the row with this InspectionID inside the caller's transaction.
        ''' stTransaction must belong to scConnection, and a rollback restores the row. An absent
        ''' key deletes nothing and raises no error.
        ''' </summary>
        Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                                 ByVal stTransaction As SqlTransaction, _
                                 ByVal guidInspectionID As Guid)
            Try

                Const strSQL As String = _
                    "DELETE FROM [tInspection] " & _
                    "WHERE [InspectionID] = @InspectionID"

                Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                    scCommand.Parameters.AddWithValue("@InspectionID", guidInspectionID)
                    scCommand.ExecuteNonQuery()
                End Using

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.Delete: Error deleting data from table ""tInspection"": " & ex.Message, ex)

            End Try
        End Sub

#End Region

#Region " Lookup Methods "

        ''' <summary>
        ''' Locate a record in a DataTable filling the tInspection table and return a DataRow.
        ''' </summary>
        ''' <param name="dtTable">A DataTable filling the tInspection table.</param>
        ''' <param name="aspParams">An array of SqlParameters containing the values to search by.</param>
        ''' <returns>A DataRow containing the requested record or Nothing if the record was not found on the table.</returns>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
            Dim alParams As New List(Of String)
            Dim scParam As SqlParameter
            Dim drFound() As DataRow

            Try

                ' This builds a DataTable.Select filter expression, not SQL. Values are written
                ' into the text, so each type is formatted for that expression syntax.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeOf scParam.Value Is String Then
                        ' The name after "@" is used bare, so it must be a plain column name of
                        ' dtTable. Single quotes in the value are doubled: it's becomes 'it''s'.
                        alParams.Add(scParam.ParameterName.Substring(1) & " = '" & CStr(scParam.Value).Replace("'", "''") & "'")
                    ElseIf TypeOf scParam.Value Is Boolean Then
                        ' Joining a Boolean to a string gives True or False, so the condition
                        ' reads like "[column] = 'True'".
                        alParams.Add(scParam.ParameterName.Substring(1) & " = '" & CBool(scParam.Value) & "'")
                    ElseIf TypeOf scParam.Value Is DateTime Then
                        alParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            scParam.ParameterName.Substring(1) & " = #{0}#", scParam.Value))
                    ElseIf IsNumeric(scParam.Value) Then
                        ' IsNumeric is reached only for non-string values here. Invariant
                        ' formatting keeps a decimal point: 2.5 is written 2.5, not 2,5 under a
                        ' comma culture.
                        alParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            scParam.ParameterName.Substring(1) & " = {0}", scParam.Value))
                    Else
                        ' Every other type is refused, including Guid, so InspectionID cannot be
                        ' used as a lookup key here. A DBNull value is refused here as well. A
                        ' Nothing value fails on GetType with NullReferenceException, and the
                        ' catch below wraps it.
                        Throw New ApplicationException("Cannot select by data type '" & scParam.Value.GetType.ToString & "' on field [" & scParam.ParameterName.Substring(1) & "]")
                    End If
                Next

                ' Conditions are joined with AND. With no parameters the filter is empty and
                ' Select returns every row, so the first row of dtTable comes back.
                drFound = dtTable.Select(Join(alParams.ToArray, " AND "))
                If drFound Is Nothing OrElse drFound.Length = 0 Then
                    Return Nothing
                End If

                ' When several rows match, only the first one Select yields is returned.
                Return drFound(0)

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.LookupDataRowFromTable: Error filtering data in table ""tInspection"": " & ex.Message, ex)

            End Try
        End Function

        ''' <summary>
        ''' Locate a record in a DataTable filling the tInspection table and return a DataTable.
        ''' </summary>
        ''' <param name="dtTable">A DataTable filling the tInspection table.</param>
        ''' <param name="aspParams">An array of SqlParameters containing the values to search by.</param>
        ''' <returns>A DataTable containing the matching records; it is empty if no record was found on the table.</returns>
        ''' <exception cref="System.Threading.ThreadAbortException">Always rethrown.</exception>
        ''' <exception cref="System.Exception">Rethrown as an ApplicationException with a custom message.</exception>
        Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
            Dim alParams As New List(Of String)
            Dim scParam As SqlParameter
            Dim drFound() As DataRow
            Dim drFound2 As DataRow
            Dim dtTable2 As DataTable

            Try
                dtTable2 = dtTable.Clone()

                ' The rules for filter text are the same as in LookupDataRowFromTable: bare column
                ' names, quoted strings, Booleans as 'True'/'False', invariant numbers, and Guid,
                ' DBNull and other types refused.
                For Each scParam In aspParams
                    If Not scParam.ParameterName.StartsWith("@") Then _
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & scParam.ParameterName)
                    If TypeOf scParam.Value Is String Then
                        alParams.Add(scParam.ParameterName.Substring(1) & " = '" & CStr(scParam.Value).Replace("'", "''") & "'")
                    ElseIf TypeOf scParam.Value Is Boolean Then
                        alParams.Add(scParam.ParameterName.Substring(1) & " = '" & CBool(scParam.Value) & "'")
                    ElseIf TypeOf scParam.Value Is DateTime Then
                        alParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                            scParam.ParameterName.Substring(1) & " = #{0}#", scParam.Value))
                    ElseIf IsNumeric(scParam.Value) Then
                        alParams.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                            scParam.ParameterName.Substring(1) & " = {0}", scParam.Value))
                    Else
                        Throw New ApplicationException("Cannot select by data type '" & scParam.Value.GetType.ToString & "' on field [" & scParam.ParameterName.Substring(1) & "]")
                    End If
                Next

                ' Every matching row is imported. With no parameters, that is every row of
                ' dtTable.
                drFound = dtTable.Select(Join(alParams.ToArray, " AND "))
                If drFound IsNot Nothing Then
                    For Each drFound2 In drFound
                        dtTable2.ImportRow(drFound2)
                    Next
                End If

            Catch threadEx As System.Threading.ThreadAbortException

                Throw

            Catch ex As System.Exception

                Throw New System.ApplicationException( _
                    "clstInspection.LookupDataTableFromTable: Error filtering data in table ""tInspection"": " & ex.Message, ex)

            End Try

            ' An empty result is returned when nothing matched; Nothing is never returned here.
            Return dtTable2
        End Function

#End Region

    End Class
