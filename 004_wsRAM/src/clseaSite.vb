' Reads and writes rows of the eaSite table through ADO.NET SqlClient, with insert, update, select
' and delete methods in up to three forms: one that opens and closes its own connection from
' gConnectionString, one that runs on a connection the caller supplies, and one that also enlists
' a caller-supplied SqlTransaction. Select methods return the first DataRow, a DataTable or a
' DataSet holding a table named eaSite, filtered by SiteID or by a SqlParameter array whose names
' become column names, and the Sort forms pass their ORDER BY text through BuildOrderBy so only
' the nine known columns reach the SQL. Most methods rethrow ThreadAbortException untouched and
' wrap any other failure in an ApplicationException that names the method. The last region adds
' SiteID lookups by name or zone, filtering of a DataTable already in memory, and bulk changes to
' the SiteIsHQ, SiteGUID and SiteIsActive columns.
#Region " Imports "

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports Microsoft.VisualBasic

#End Region

#Region " clseaSite "

''' <summary>
''' clseaSite Class for eaSite table.
''' </summary>
Friend NotInheritable Class clseaSite

#Region " Insertion "

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    ''' <returns>eaSite.SiteID mapped BIGINT field</returns>
    Friend Shared Function Insert(ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean)) As Long

        ' Opens its own connection, inserts one row and lets the server assign SiteID, then reads
        ' the generated value back on that same connection and returns it. Both commands share
        ' conn, so @@Identity reports the identity created in this session and not one created by
        ' another caller at the same moment. No transaction is involved, so the row is committed
        ' as soon as the INSERT finishes, before the identity is read.
        Dim lngSiteID As Long

        Try
            ' SiteID is left out of the column list so the server assigns it. The eight
            ' placeholders must match the parameter names added below one for one; a placeholder
            ' with no matching parameter makes SqlClient report a parameter that was not supplied.
            Dim strSQL As String = "INSERT INTO [eaSite] ([SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ)"

            ' gConnectionString is read on each call. The Using block disposes the connection even
            ' when an exception skips the explicit Close further down, so no connection stays open
            ' after a failed insert.
            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' SiteName, SiteDescription and SiteNotes are bound without a Nothing check. A
                    ' Nothing string leaves the parameter without a value, which the server
                    ' reports as a parameter that was not supplied, and that reaches the caller as
                    ' the ApplicationException below. An empty string is sent as an empty
                    ' NVARCHAR.
                    cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                    cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                    cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                    ' SiteIsActive is a plain Boolean, so this column is always written as 0 or 1
                    ' and never as NULL: True stores 1 and False stores 0.
                    cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                    ' Each Nullable argument without a value is bound as DBNull.Value, so the
                    ' column is stored as SQL NULL. With a value, the boxed Nullable becomes the
                    ' plain Long and binds as BIGINT. For example lngZoneID = Nothing stores NULL
                    ' in ZoneID, while lngZoneID = 7 stores 7.
                    If Not lngZoneID.HasValue Then
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                    End If
                    ' Unlike the three text fields above, the connection string is tested for
                    ' Nothing and stored as NULL in that case. An empty string is not Nothing, so
                    ' it is stored as an empty NVARCHAR.
                    If strSiteConnectionString Is Nothing Then
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                    End If
                    ' A missing GUID is stored as NULL. UpdateGUID later gives every row whose
                    ' SiteGUID is NULL a freshly generated value.
                    If Not guidSiteGUID.HasValue Then
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                    End If
                    ' A missing HQ flag is stored as NULL. UpdateIsHQ later turns such NULLs into
                    ' 0, and SetHQStatusFalse overwrites the flag on every row.
                    If Not blnSiteIsHQ.HasValue Then
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                    End If
                    ' The INSERT runs in autocommit mode, so the row is permanent before the
                    ' identity query below runs.
                    cmd.ExecuteNonQuery()

                End Using

                ' @@Identity is scoped to the session, so this second command must run on the same
                ' open conn as the insert. A new connection would not see the value. The server
                ' returns it as a numeric value, which ExecuteScalar hands back as a Decimal and
                ' CLng converts to Long. If no identity was generated in the session,
                ' ExecuteScalar returns DBNull, CLng throws, and the failure becomes the
                ' ApplicationException below.
                Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", conn)
                    lngSiteID = CLng(cmd.ExecuteScalar())
                End Using

                ' The explicit Close runs only on success; the enclosing Using closes and disposes
                ' the connection on every path.
                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught ahead of the general handler and rethrown as it is,
            ' so an aborting thread is not reported as an insert failure.
            Throw
        Catch ex As Exception
            ' Any other failure, such as a constraint violation, a missing parameter value or the
            ' identity cast above, is wrapped with the method name and the inner message. The
            ' result reads clseaSite.Insert: Error inserting record to table "eaSite": followed by
            ' the server text, and the original exception stays available as InnerException.
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

        ' lngSiteID is assigned only after both commands succeed, and every failure path throws,
        ' so this line never returns the default 0 for a failed insert.
        Return lngSiteID

    End Function

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">Field SiteID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Insert(ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Inserts a row whose SiteID is chosen by the caller, on a connection opened here. Nothing
        ' is returned because the key is already known to the caller. The other fields follow the
        ' same NULL rules as the identity overload above.
        Try
            ' The three statements run as one batch on one command, so IDENTITY_INSERT is switched
            ' on, used and switched off within the same session. SQL Server allows the setting on
            ' only one table per session at a time. Without the ON statement the server rejects an
            ' explicit value for an identity column.
            Dim strSQL As String = "SET IDENTITY_INSERT [eaSite] ON; INSERT INTO [eaSite] ([SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ); SET IDENTITY_INSERT [eaSite] OFF"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' lngSiteID is written as given. If it is above the table's current identity
                    ' value, SQL Server moves the identity seed up to it, so later server-assigned
                    ' IDs from the first overload continue after it.
                    cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                    cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                    cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                    cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                    ' The nullable fields follow the same mapping as the identity overload: no
                    ' value becomes DBNull, so an explicit-key insert can still leave ZoneID,
                    ' SiteGUID and SiteIsHQ NULL.
                    If Not lngZoneID.HasValue Then
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                    End If
                    If strSiteConnectionString Is Nothing Then
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                    End If
                    If Not guidSiteGUID.HasValue Then
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                    End If
                    If Not blnSiteIsHQ.HasValue Then
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                    End If
                    ' One ExecuteNonQuery call sends the whole batch: the SET statements and the
                    ' INSERT succeed or fail as one call from the client's point of view.
                    cmd.ExecuteNonQuery()

                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures use the same clseaSite.Insert message as the identity overload, so a log
            ' entry alone does not tell which of the Insert forms failed.
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    ''' <returns>eaSite.SiteID mapped BIGINT field</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean)) As Long

        ' Performs the same insert and read-back as the first overload but on scConnection, which
        ' the caller owns. It must already be open, because ExecuteNonQuery does not open it, and
        ' it stays open afterwards. Reading @@Identity on scConnection ties the result to the
        ' caller's session. If a local transaction is pending on scConnection, SqlClient refuses
        ' these commands because their Transaction property is not set; the transaction overload
        ' covers that case.
        Dim lngSiteID As Long

        Try
            Dim strSQL As String = "INSERT INTO [eaSite] ([SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ)"

            ' cmd is bound to scConnection only; disposing it at End Using does not close the
            ' caller's connection.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' The row is committed by this call unless the caller's session has a transaction
                ' open through SQL text; no transaction object is attached here.
                cmd.ExecuteNonQuery()

            End Using

            ' The identity query has to run on scConnection, the connection that carried the
            ' insert, and without a transaction, matching the insert command.
            Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                ' CLng turns the Decimal from @@Identity into Long; DBNull here means no identity
                ' was produced in this session and throws.
                lngSiteID = CLng(cmd.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

        Return lngSiteID

    End Function

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">Field SiteID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Inserts with a caller-chosen SiteID on the caller's open connection. This SQL has no SET
        ' IDENTITY_INSERT, unlike the overload that opens its own connection, so when SiteID is an
        ' identity column the caller must already have switched IDENTITY_INSERT on for eaSite in
        ' this session, or the server rejects the explicit value. The connection is neither opened
        ' nor closed here.
        Try
            ' Same column list and placeholders as the self-connecting explicit-key insert, minus
            ' the SET statements around it.
            Dim strSQL As String = "INSERT INTO [eaSite] ([SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ)"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The key is bound as BIGINT; a Long outside the column's range cannot occur since
                ' both are 64-bit.
                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' Any server error, such as a duplicate key or an identity column still locked
                ' against explicit values, is wrapped below with the clseaSite.Insert message.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    ''' <returns>eaSite.SiteID mapped BIGINT field</returns>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean)) As Long

        ' Transaction form of the identity insert. Both the INSERT and the @@Identity query carry
        ' stTransaction, which must belong to scConnection. The returned SiteID is durable only if
        ' the caller later commits; after a rollback it names a row that no longer exists. The
        ' method neither commits nor rolls back, so on failure the caller receives the
        ' ApplicationException and decides what happens to the transaction.
        Dim lngSiteID As Long

        Try
            Dim strSQL As String = "INSERT INTO [eaSite] ([SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ)"

            ' Passing stTransaction to the constructor sets cmd.Transaction. SqlClient requires it
            ' on every command while a local transaction is open on the connection, and it rejects
            ' a transaction that belongs to another connection or has already completed.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' The inserted row is visible to later commands in the same transaction, such as
                ' the transaction overloads of GetDataRow, before it is committed.
                cmd.ExecuteNonQuery()

            End Using

            ' The identity read also carries stTransaction; without it SqlClient would reject the
            ' command on a connection with a pending transaction.
            Using cmd As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The value is read inside the transaction, so it reflects this insert even though
                ' the row is not yet committed.
                lngSiteID = CLng(cmd.ExecuteScalar())
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

        Return lngSiteID

    End Function

    ''' <summary>
    ''' Insert a record into the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">Field SiteID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Explicit-key insert inside the caller's transaction. As with the other caller-connection
        ' explicit-key overload, the SQL has no IDENTITY_INSERT switch, so the session must
        ' already allow explicit SiteID values where the column is an identity. The row becomes
        ' permanent only when the caller commits stTransaction.
        Try
            Dim strSQL As String = "INSERT INTO [eaSite] ([SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ]) VALUES (@SiteID, @SiteName, @SiteDescription, @SiteNotes, " & _
                                    "@SiteIsActive, @ZoneID, @SiteConnectionString, @SiteGUID, @SiteIsHQ)"

            ' Both scConnection and stTransaction are the caller's; disposing cmd affects neither.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' A failure leaves stTransaction open and uncommitted; only the caller can roll it
                ' back.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Insert: Error inserting record to table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

#End Region ' "Insertion"

#Region " Update "

    ''' <summary>
    ''' Update a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Update(ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Overwrites all eight non-key columns of the row whose SiteID equals lngSiteID, on a
        ' connection opened here. Every argument is written, so a caller changing one field must
        ' first read the others and pass them back, or the nullable ones become NULL. The
        ' affected-row count from ExecuteNonQuery is discarded, so an ID that matches no row
        ' finishes without error. For changing only some columns there is the ParamArray overload.
        Try
            ' SiteID appears only in the WHERE clause, so the key itself is never changed by this
            ' statement.
            Dim strSQL As String = "UPDATE [eaSite] SET [SiteName] = @SiteName, [SiteDescription] = @SiteDescription, [SiteNotes] = @SiteNotes, " & _
                "[SiteIsActive] = @SiteIsActive, [ZoneID] = @ZoneID, [SiteConnectionString] = @SiteConnectionString, [SiteGUID] = @SiteGUID, [SiteIsHQ] = @SiteIsHQ WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' @SiteID is added first, but SqlClient matches parameters by name, so their
                    ' order in the collection does not matter.
                    cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                    cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                    cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                    cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                    ' A ZoneID with no value writes NULL, removing any zone the site had.
                    If Not lngZoneID.HasValue Then
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                    End If
                    ' A Nothing connection string clears the stored value to NULL, while an empty
                    ' string stores an empty NVARCHAR.
                    If strSiteConnectionString Is Nothing Then
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                    End If
                    If Not guidSiteGUID.HasValue Then
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                    End If
                    If Not blnSiteIsHQ.HasValue Then
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                    End If
                    ' Zero matching rows is not treated as an error; callers that need to know
                    ' whether the site existed can check first with CheckID.
                    cmd.ExecuteNonQuery()

                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the clseaSite.Update prefix and keep the original
            ' exception as InnerException.
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to update from.</param>
    Friend Shared Sub Update(ByVal lngSiteID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Updates only the columns named by the parameters, on its own connection. Each parameter
        ' name must start with @ and the rest is used as the column name. For example parameters
        ' @SiteName = "North" and @SiteIsActive = False produce UPDATE [eaSite] SET [SiteName] =
        ' @SiteName, [SiteIsActive] = @SiteIsActive WHERE [SiteID] = @SiteID. ChangeStatus uses
        ' this overload with a single parameter.
        Dim strSQL As String
        ' alFields collects one assignment per parameter in array order; the order has no effect
        ' on the result.
        Dim alFields As New List(Of String)

        Try
            For Each spParameter As SqlClient.SqlParameter In aspParams

                ' Names are checked before any connection is opened, so a bad name fails without a
                ' round trip. The ApplicationException thrown here is itself caught and wrapped
                ' below, so its text appears after the clseaSite.Update prefix.
                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' TrimStart removes only leading @ characters to form the bracketed column name,
                ' while the placeholder keeps the full parameter name so it matches the parameter
                ' added below. The column name is not checked against the table here, so an
                ' unknown name is rejected by the server when the command runs.
                alFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            ' With an empty array alFields is empty and the text becomes SET followed directly by
            ' WHERE, which the server rejects; at least one parameter is needed.
            strSQL = "UPDATE [eaSite] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)
                conn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The key is bound here, so a caller parameter also named @SiteID would
                    ' declare the same variable twice and the server rejects the batch; SiteID
                    ' cannot be changed through this method.
                    cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                    ' AddRange attaches the caller's SqlParameter objects themselves, not copies.
                    ' A SqlParameter can belong to only one parameter collection, so these objects
                    ' stay tied to this command and cannot be added to another command afterwards.
                    cmd.Parameters.AddRange(aspParams)
                    ' The values travel as parameters; only the parameter names were concatenated
                    ' into the SQL text above.
                    cmd.ExecuteNonQuery()

                End Using
                conn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Full-row update on the caller's connection, which must already be open and is left open.
        ' No transaction object is attached, so SqlClient rejects the command if a local
        ' transaction is pending on scConnection; the transaction overload is for that case. As
        ' with the self-connecting form, all eight columns are overwritten and a missing SiteID
        ' updates nothing without error.
        Try
            Dim strSQL As String = "UPDATE [eaSite] SET [SiteName] = @SiteName, [SiteDescription] = @SiteDescription, [SiteNotes] = @SiteNotes, " & _
                "[SiteIsActive] = @SiteIsActive, [ZoneID] = @ZoneID, [SiteConnectionString] = @SiteConnectionString, [SiteGUID] = @SiteGUID, [SiteIsHQ] = @SiteIsHQ WHERE [SiteID] = @SiteID"

            ' Disposing cmd at End Using leaves scConnection untouched.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' The row count is ignored here too; zero rows is not reported.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to update from.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Partial update on the caller's open connection, building the SET list from the parameter
        ' names exactly as the self-connecting ParamArray overload does. Example: a single
        ' parameter @ZoneID = 4 gives UPDATE [eaSite] SET [ZoneID] = @ZoneID WHERE [SiteID] =
        ' @SiteID. An empty array yields SET with no assignments, which the server rejects.
        Dim strSQL As String
        Dim alFields As New List(Of String)

        Try
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The column name is the parameter name without its leading @ characters, in
                ' brackets; the server rejects a name that is not a column of eaSite.
                alFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "UPDATE [eaSite] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                ' The caller's parameter objects become owned by this command's collection and
                ' cannot be reused in another command.
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="strSiteName">Field SiteName - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteDescription">Field SiteDescription - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="strSiteNotes">Field SiteNotes - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="blnSiteIsActive">Field SiteIsActive - mapped to BIT field in the eaSite table</param>
    ''' <param name="lngZoneID">Field ZoneID - mapped to BIGINT field in the eaSite table</param>
    ''' <param name="strSiteConnectionString">Field SiteConnectionString - mapped to NVARCHAR field in the eaSite table</param>
    ''' <param name="guidSiteGUID">Field SiteGUID - mapped to UNIQUEIDENTIFIER field in the eaSite table</param>
    ''' <param name="blnSiteIsHQ">Field SiteIsHQ - mapped to BIT field in the eaSite table</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long, ByVal strSiteName As String, ByVal strSiteDescription As String, ByVal strSiteNotes As String, ByVal blnSiteIsActive As Boolean, ByVal lngZoneID As Nullable(Of Long), ByVal strSiteConnectionString As String, ByVal guidSiteGUID As Nullable(Of Guid), ByVal blnSiteIsHQ As Nullable(Of Boolean))

        ' Full-row update inside the caller's transaction. stTransaction must belong to
        ' scConnection and still be active. The new values are visible to later commands in the
        ' same transaction at once, but become permanent only when the caller commits; a rollback
        ' restores the previous row.
        Try
            Dim strSQL As String = "UPDATE [eaSite] SET [SiteName] = @SiteName, [SiteDescription] = @SiteDescription, [SiteNotes] = @SiteNotes, " & _
                "[SiteIsActive] = @SiteIsActive, [ZoneID] = @ZoneID, [SiteConnectionString] = @SiteConnectionString, [SiteGUID] = @SiteGUID, [SiteIsHQ] = @SiteIsHQ WHERE [SiteID] = @SiteID"

            ' The three-argument constructor sets cmd.Transaction, which SqlClient requires while
            ' the transaction is open.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                cmd.Parameters.Add("@SiteName", SqlDbType.NVarChar).Value = strSiteName
                cmd.Parameters.Add("@SiteDescription", SqlDbType.NVarChar).Value = strSiteDescription
                cmd.Parameters.Add("@SiteNotes", SqlDbType.NVarChar).Value = strSiteNotes
                cmd.Parameters.Add("@SiteIsActive", SqlDbType.Bit).Value = blnSiteIsActive
                If Not lngZoneID.HasValue Then
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@ZoneID", SqlDbType.BigInt).Value = lngZoneID
                End If
                If strSiteConnectionString Is Nothing Then
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteConnectionString", SqlDbType.NVarChar).Value = strSiteConnectionString
                End If
                If Not guidSiteGUID.HasValue Then
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteGUID", SqlDbType.UniqueIdentifier).Value = guidSiteGUID
                End If
                If Not blnSiteIsHQ.HasValue Then
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@SiteIsHQ", SqlDbType.Bit).Value = blnSiteIsHQ
                End If
                ' A failure leaves the transaction for the caller to roll back; nothing here
                ' commits or rolls back.
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to update from.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' Partial update inside the caller's transaction, with the same name-to-column mapping as
        ' the other ParamArray Update forms. Only the named columns change, so fields not listed
        ' keep whatever value they have within the transaction.
        Dim strSQL As String
        Dim alFields As New List(Of String)

        Try
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            ' The WHERE clause always uses @SiteID, which is bound below and so cannot also appear
            ' among the caller's parameters.
            strSQL = "UPDATE [eaSite] SET " & String.Join(", ", alFields.ToArray()) & " WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.Add("@SiteID", SqlDbType.BigInt).Value = lngSiteID
                ' The caller's parameters are appended after the key; SqlClient matches them to
                ' placeholders by name.
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Update: Error updating record in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

#End Region ' "Update"

#Region " Selecting "

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow() As DataRow

        ' Returns the first row of an unfiltered SELECT over all of eaSite, or Nothing when the
        ' table is empty. With no ORDER BY the server may return rows in any order, so which site
        ' comes back is not fixed. The whole table is fetched into a DataTable just to take row 0.
        Dim drData As DataRow = Nothing

        Try
            ' All nine columns are listed explicitly, so the returned row always has the same
            ' column set whatever else the table holds.
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The adapter runs cmd on the already open conn; Fill leaves a connection that
                    ' was open when it started in the open state.
                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaSite")

                            da.Fill(dt)

                            ' An empty result leaves drData as Nothing; callers test for Nothing
                            ' rather than catching an exception.
                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures are wrapped with the clseaSite.GetDataRow prefix, which every GetDataRow
            ' and GetDataRowLike overload shares.
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Returns the first row matching every parameter by equality, or Nothing when none does.
        ' Parameter names become column names: @ZoneID = 7 and @SiteIsActive = True give WHERE
        ' [ZoneID] = @ZoneID AND [SiteIsActive] = @SiteIsActive. An empty array skips the WHERE
        ' and returns the first row of the whole table, in an order the server chooses.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                ' The check covers only the leading @; the rest of the name is not compared with
                ' the column list here.
                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim removes @ from both ends of the name to form the column, while the
                ' placeholder keeps the full name so it matches the parameter added below.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            ' WHERE is added only when there is at least one condition; joining with AND makes
            ' every condition required.
            If alFields.Count > 0 Then
                ' A parameter whose value is Nothing or DBNull produces column = NULL, which
                ' matches no row under the default ANSI_NULLS ON, so this method cannot find rows
                ' by a NULL column.
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The caller's SqlParameter objects are attached to this command and stay tied
                    ' to it, so they cannot be added to another command later.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaSite")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Like GetDataRow with parameters, but String-valued parameters are compared with LIKE, so
        ' the caller supplies the wildcards: @SiteName = "North%" finds a name starting with
        ' North. Values of other types use =. Returns the first matching row, or Nothing, and an
        ' empty array returns the first row of the table.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The choice depends on the runtime type of Value: any String uses LIKE, including
                ' SiteConnectionString, while a Long, Boolean or Guid uses =. In a String value,
                ' %, _ and [ act as LIKE pattern characters.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                ' Conditions are joined with AND, so each LIKE or equality test must hold for a
                ' row to be returned.
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaSite")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                drData = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message uses the GetDataRow name, shared with the exact-match overloads.
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal lngSiteID As Long) As DataRow

        ' Selects the rows whose SiteID equals lngSiteID and returns the first, or Nothing when
        ' there is none. It opens and closes its own connection.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' AddWithValue infers the SQL type from the Long argument, so @SiteID is sent
                    ' as BIGINT.
                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        Using dt As New DataTable("eaSite")

                            da.Fill(dt)

                            If dt.Rows.Count > 0 Then
                                ' Only row 0 is returned; any further rows with the same SiteID
                                ' are left in the discarded table.
                                drData = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable() As DataTable

        ' Loads every row of eaSite into a new DataTable named eaSite, on a connection opened
        ' here. An empty table gives a DataTable with the nine columns and no rows, never Nothing.
        ' No ORDER BY is sent, so row order is whatever the server returns.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        ' dtData is created inside the adapter's Using block but is not itself
                        ' disposed, because it is the return value.
                        dtData = New DataTable("eaSite")

                        ' Fill adds the columns from the result schema and then one DataRow per
                        ' result row.
                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        ' Every failure path throws, so dtData is always assigned when this line runs.
        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        ' Same as the unfiltered GetDataTable, sorted. strOrderBy is rewritten by BuildOrderBy
        ' before the SQL is built; for example "sitename desc" becomes ORDER BY [SiteName] DESC.
        ' Text naming any other column, or Nothing, raises an ArgumentException inside the Try,
        ' which reaches the caller wrapped with the GetDataTable prefix, and nothing is sent to
        ' the server.
        Dim dtData As DataTable

        Try
            ' BuildOrderBy runs before the connection is opened, so a rejected ORDER BY costs no
            ' round trip.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Sort errors share the clseaSite.GetDataTable message with the unsorted overloads.
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Returns every row matching all parameters by equality, as a DataTable named eaSite. No
        ' match gives an empty table that still has the nine columns, and an empty array returns
        ' the whole table. Parameter names map to columns the same way as in GetDataRow: @SiteIsHQ
        ' = True gives WHERE [SiteIsHQ] = @SiteIsHQ.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Both ends of the name lose their @ for the column part; the placeholder keeps
                ' the full name.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                ' With several parameters every condition must hold; there is no OR form.
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The values go to the server as parameters; only names were placed in the SQL
                    ' text.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Filters by equality and sorts. The WHERE clause comes from the parameters as in
        ' GetDataTable, the ORDER BY from BuildOrderBy. Example: @ZoneID = 3 with strOrderBy
        ' "SiteName" gives SELECT ... FROM [eaSite] WHERE [ZoneID] = @ZoneID ORDER BY [SiteName]
        ' ASC. strOrderBy comes first because the ParamArray must be the last parameter.
        Dim dtData As DataTable

        Try
            ' Checking the order clause first means a bad clause fails before the parameter names
            ' are validated or a connection is opened.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' ORDER BY is always appended after the optional WHERE, so strOrderBy must name at
            ' least one column; an empty string is rejected by BuildOrderBy.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Returns all rows matching the parameters, with LIKE for String values and = for the
        ' rest. Example: @SiteName = "%Depot%" and @SiteIsActive = True return active sites whose
        ' name contains Depot. No match gives an empty table with the nine columns.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The LIKE decision is made per parameter from the runtime type of its Value, so
                ' mixing string and non-string filters in one call is allowed.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                ' Conditions are joined with AND, as in the exact-match forms.
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' LIKE filtering plus a validated ORDER BY. Example: @SiteName = "N%" with strOrderBy
        ' "ZoneID DESC, SiteName" gives ... WHERE [SiteName] LIKE @SiteName ORDER BY [ZoneID]
        ' DESC, [SiteName] ASC.
        Dim dtData As DataTable

        Try
            ' The order clause is normalised first, so the SQL only ever contains bracketed names
            ' from the known column list.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' The ORDER BY follows the WHERE, or follows FROM directly when no parameters were
            ' given.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal lngSiteID As Long) As DataTable

        ' Returns the rows whose SiteID equals lngSiteID as a DataTable, on a connection opened
        ' here. Unlike GetDataRow with the same argument, an unknown ID gives an empty table
        ' rather than Nothing.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The key is sent as a BIGINT parameter inferred from the Long value.
                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngSiteID As Long) As DataTable

        ' Filters by SiteID and then orders by the validated clause. Since the result is filtered
        ' to a single SiteID value, the ORDER BY only affects the order among rows sharing that
        ' ID. strOrderBy precedes lngSiteID in the signature.
        Dim dtData As DataTable

        Try
            ' BuildOrderBy either returns bracketed column terms or throws, which the Catch below
            ' wraps with the GetDataTable prefix.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dtData = New DataTable("eaSite")

                        da.Fill(dtData)

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet() As DataSet

        ' Loads the whole table into a new plain DataSet, under a DataTable named eaSite, on a
        ' connection opened here. Callers can reach the rows through dsData.Tables("eaSite") or
        ' Tables(0). An empty table still yields a DataSet with that one table and no rows.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        ' A fresh DataSet is created on each call, so callers never share it with
                        ' another call.
                        dsData = New DataSet

                        ' The second argument names the DataTable that Fill adds to dsData, which
                        ' is why callers can look it up as eaSite.
                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' Whole table into a DataSet, sorted by a clause that BuildOrderBy has validated and
        ' bracketed. "SiteIsActive DESC, SiteName" lists active sites first, then by name.
        Dim dsData As DataSet

        Try
            ' An invalid or Nothing clause fails here and is reported with the
            ' clseaSite.GetDataSet prefix.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality-filtered rows into a DataSet table named eaSite. An empty parameter array
        ' returns the whole table; no match returns the table with no rows.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The column part is the trimmed name in brackets; for @ZoneID this yields
                ' [ZoneID] = @ZoneID.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The caller's parameter objects are consumed by this command and cannot be
                    ' attached to another one afterwards.
                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter plus validated ORDER BY, returned as a DataSet. Its table is still named
        ' eaSite, so code written for GetDataSet works on the result unchanged.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' The ORDER BY clause is always present, so this overload cannot be called with an
            ' empty strOrderBy.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter for String values and = for the rest, returned as a DataSet. Wildcards come
        ' from the caller's values: @SiteName = "_orth" matches any five-letter name ending in
        ' orth.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Any String value, even one without wildcards, goes through LIKE, where %, _ and
                ' [ are pattern characters.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter and validated ORDER BY, returned as a DataSet whose table is named eaSite.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' The sort is applied by the server; the DataTable keeps rows in the order they
            ' arrive.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal lngSiteID As Long) As DataSet

        ' Rows with the given SiteID, as a DataSet containing a table named eaSite. An unknown ID
        ' gives that table with no rows rather than Nothing.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' AddWithValue sends the Long as BIGINT.
                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngSiteID As Long) As DataSet

        ' Key filter plus validated ORDER BY, as a DataSet. The key comes last in the signature,
        ' after strOrderBy.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID ORDER BY " & strOrderBy

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table with a WHERE clause on the primary key.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal lngSiteID As Long) As DataSet

        ' Runs the same query as GetDataSet with a SiteID and returns the same shape; only the
        ' error message differs, naming GetRecord.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' The key is the only parameter; no caller-supplied names reach the SQL text
                    ' in this overload.
                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter from parameter names, as in GetDataSet with parameters, reported under
        ' the GetRecord name. An empty array returns every row.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The parameter name without its @ marks becomes the column, for example @SiteGUID
                ' becomes [SiteGUID].
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter for String values and = for the rest, as in GetDataSetLike, reported under
        ' the GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The runtime type of Value selects LIKE or =, one parameter at a time.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    cmd.Parameters.AddRange(aspParams)

                    Using da As New SqlClient.SqlDataAdapter(cmd)

                        dsData = New DataSet

                        da.Fill(dsData, "eaSite")

                    End Using
                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        ' First row of the unfiltered table, read on the caller's connection, or Nothing when the
        ' table is empty. Fill opens scConnection itself if it is closed and closes it again
        ' afterwards, so the caller's connection ends in the state it started in. No transaction
        ' is attached, so SqlClient rejects the command while a local transaction is pending on
        ' scConnection.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            ' cmd borrows scConnection; disposing cmd does not close or dispose it.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        ' Row order is not fixed without ORDER BY, so row 0 can be any site.
                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' First row matching the parameters by equality, read on the caller's connection, or
        ' Nothing. Example: @SiteName = "North" gives WHERE [SiteName] = @SiteName. An empty array
        ' drops the WHERE and returns the first row of the table.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Trim strips @ from both ends to form the column name; the placeholder keeps the
                ' full name.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The parameter objects become attached to this command and cannot be reused in
                ' another command.
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' First row matching with LIKE for String values and = for others, on the caller's
        ' connection. Returns Nothing when no row matches.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Only String values use LIKE; a Guid for SiteGUID or a Long for ZoneID is
                ' compared exactly.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataRow

        ' Rows with the given SiteID on the caller's connection; returns the first, or Nothing.
        ' Fill copes with scConnection being open or closed and restores its state.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The key is inferred as BIGINT from the Long value.
                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        ' Whole table as a DataTable on the caller's connection. The result is never Nothing; an
        ' empty table has columns and no rows.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    ' Fill leaves scConnection open if it was open and closes it again if Fill had
                    ' to open it.
                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable

        ' Whole table, sorted by the validated clause, on the caller's connection. strOrderBy is
        ' the first argument and scConnection the second.
        Dim dtData As DataTable

        Try
            ' A Nothing or unknown-column clause throws here, before any command touches
            ' scConnection.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Equality-filtered rows on the caller's connection. No match gives an empty table with
        ' the nine columns; an empty array returns all rows.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Each name yields one bracketed column compared with its own placeholder, such as
                ' [ZoneID] = @ZoneID.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' The values are sent as parameters alongside the built SQL text.
                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Equality filter and validated ORDER BY on the caller's connection. Example:
        ' @SiteIsActive = True with "SiteName" returns active sites ordered [SiteName] ASC.
        Dim dtData As DataTable

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' The ORDER BY is appended after the optional WHERE clause.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' LIKE for String values and = for the rest, all rows returned, on the caller's
        ' connection.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' A string value such as "%North%" matches names containing North; a Boolean value
                ' compares exactly.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' LIKE filter and validated ORDER BY, on the caller's connection.
        Dim dtData As DataTable

        Try
            ' Normalising the order clause first keeps unlisted column names out of the SQL text.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataTable

        ' Rows with the given SiteID as a DataTable, on the caller's connection; an unknown ID
        ' gives an empty table.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                ' BIGINT is inferred from the Long argument.
                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataTable

        ' Key-filtered rows ordered by the validated clause, on the caller's connection.
        Dim dtData As DataTable

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        ' Whole table into a new DataSet with a table named eaSite, on the caller's connection.
        ' Fill restores the connection's open or closed state.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    ' Naming the table eaSite lets callers find it by name in the returned
                    ' DataSet.
                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

        ' Whole table into a DataSet, sorted by the validated clause, on the caller's connection.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality-filtered rows into a DataSet on the caller's connection; an empty array returns
        ' all rows.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Column names come from the parameter names, so they must match eaSite columns or
                ' the server rejects the query.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter and validated ORDER BY into a DataSet, on the caller's connection.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' strOrderBy was replaced above by its bracketed, validated form.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE for String values and = for the rest, into a DataSet, on the caller's connection.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The runtime type of each value decides between LIKE and =.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter and validated ORDER BY into a DataSet, on the caller's connection.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataSet

        ' Rows with the given SiteID into a DataSet, on the caller's connection; an unknown ID
        ' leaves the eaSite table empty.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataSet

        ' Key-filtered rows, ordered by the validated clause, into a DataSet on the caller's
        ' connection.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table with a WHERE clause on the primary key.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As DataSet

        ' Same query and result as GetDataSet with a connection and SiteID; failures carry the
        ' GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter into a DataSet on the caller's connection, reported under the GetRecord
        ' name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter for String values into a DataSet on the caller's connection, reported under
        ' the GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

        ' First row of the unfiltered table, read inside the caller's transaction, or Nothing.
        ' Because the command carries stTransaction, rows inserted or changed earlier in that
        ' transaction are visible here before commit. stTransaction must belong to scConnection
        ' and still be active, or SqlClient rejects the command.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            ' Passing stTransaction sets cmd.Transaction, which SqlClient requires while the
            ' transaction is open on scConnection.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' First row matching the parameters by equality, inside the caller's transaction, or
        ' Nothing. Uncommitted changes made earlier in the same transaction are taken into
        ' account.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The trimmed parameter name becomes the bracketed column, compared with its own
                ' placeholder.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' First row matching with LIKE for String values and = for the rest, inside the caller's
        ' transaction.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' %, _ and [ inside a String value act as LIKE pattern characters.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataRow from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long) As DataRow

        ' Rows with the given SiteID inside the caller's transaction; returns the first or
        ' Nothing. A site inserted earlier in the same transaction can be read back here by the ID
        ' the transaction Insert overload returned.
        Dim drData As DataRow = Nothing

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' The key is sent as BIGINT, inferred from the Long.
                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    Using dt As New DataTable("eaSite")

                        da.Fill(dt)

                        If dt.Rows.Count > 0 Then
                            drData = dt.Rows(0)
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataRow: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return drData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        ' Whole table as a DataTable inside the caller's transaction, including rows it has
        ' changed but not yet committed.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

        ' Whole table, sorted by the validated clause, inside the caller's transaction.
        Dim dtData As DataTable

        Try
            ' The clause is checked before the command is built; a rejected clause leaves the
            ' transaction untouched.
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Equality-filtered rows inside the caller's transaction; an empty array returns every
        ' row.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' The column is the parameter name without its @ marks, in brackets.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Equality filter and validated ORDER BY inside the caller's transaction.
        Dim dtData As DataTable

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            ' ORDER BY follows the WHERE clause, or FROM when no parameters were given.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' LIKE for String values and = for the rest, inside the caller's transaction.
        Dim dtData As DataTable

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Each parameter's runtime type picks LIKE or =.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable of records from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' LIKE filter and validated ORDER BY inside the caller's transaction.
        Dim dtData As DataTable

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long) As DataTable

        ' Rows with the given SiteID as a DataTable inside the caller's transaction; an unknown ID
        ' gives an empty table.
        Dim dtData As DataTable

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a System.Data.DataTable from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long) As DataTable

        ' Key-filtered rows ordered by the validated clause, inside the caller's transaction.
        Dim dtData As DataTable

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dtData = New DataTable("eaSite")

                    da.Fill(dtData)

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataTable: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        ' Whole table into a DataSet with a table named eaSite, inside the caller's transaction.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    ' The named table lets callers look it up as eaSite in the returned DataSet.
                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

        ' Whole table, sorted by the validated clause, into a DataSet inside the caller's
        ' transaction.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality-filtered rows into a DataSet inside the caller's transaction.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Column names are taken from the parameter names, so each must be an eaSite
                ' column.
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter and validated ORDER BY into a DataSet inside the caller's transaction.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE for String values and = for the rest, into a DataSet inside the caller's
        ' transaction.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter and validated ORDER BY into a DataSet inside the caller's transaction.
        Dim dsData As DataSet

        Try
            strOrderBy = BuildOrderBy(strOrderBy)
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long) As DataSet

        ' Rows with the given SiteID into a DataSet inside the caller's transaction.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetDataSet: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long) As DataSet

        ' Same query and result as the transaction form of GetDataSet with a SiteID; failures
        ' carry the GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Equality filter into a DataSet inside the caller's transaction, reported under the
        ' GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Gets a typed or un-typed System.Data.DataSet from the eaSite table using LIKE in the WHERE clause.
    ''' </summary>
    ''' <param name="aspParams">A param array of SqlClient.SqlParameters to filter by.</param>
    ''' <returns>System.Data.DataSet</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' LIKE filter for String values into a DataSet inside the caller's transaction, reported
        ' under the GetRecord name.
        Dim dsData As DataSet

        Try
            Dim strSQL As String
            Dim alFields As New List(Of String)
            For Each spParameter As SqlClient.SqlParameter In aspParams

                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                Else
                    alFields.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                End If
            Next
            strSQL = "SELECT [SiteID], [SiteName], [SiteDescription], [SiteNotes], " & _
                                    "[SiteIsActive], [ZoneID], [SiteConnectionString], [SiteGUID], [SiteIsHQ] FROM [eaSite]"
            If alFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(alFields.ToArray(), " AND ")
            End If

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddRange(aspParams)

                Using da As New SqlClient.SqlDataAdapter(cmd)

                    dsData = New DataSet

                    da.Fill(dsData, "eaSite")

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.GetRecord: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Rebuilds an ORDER BY clause from eaSite column names, each with an optional ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">ORDER BY clause.</param>
    ''' <returns>ORDER BY clause with bracketed column names.</returns>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        ' The nine columns a term may name. The lookup below is case-insensitive, but the output
        ' always uses the spelling in this array, so "sitename" becomes [SiteName].
        Dim astrColumns() As String = {"SiteID", "SiteName", "SiteDescription", "SiteNotes", "SiteIsActive", "ZoneID", "SiteConnectionString", "SiteGUID", "SiteIsHQ"}
        ' alTerms receives one normalised term per comma-separated input term, in the caller's
        ' order, so the sort priority is preserved.
        Dim alTerms As New List(Of String)

        ' Nothing is rejected here; an empty or blank string is rejected below because its single
        ' term has no words.
        If strOrderBy Is Nothing Then
            Throw New ArgumentException("ORDER BY clause is missing.")
        End If

        ' Splitting on commas gives one term per sort key. Example: "siteName desc,
        ' eaSite.[ZoneID]" yields "siteName desc" and " eaSite.[ZoneID]". A trailing comma
        ' produces an empty last term, which is rejected.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Blanks, tabs and line breaks separate words and repeated separators are dropped, so
            ' "SiteName    DESC" gives two parts. A term must have a name and at most one
            ' direction word.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Zero parts means an empty term; more than two means extra words such as a third
            ' keyword, and both are refused.
            If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
                Throw New ArgumentException("Invalid ORDER BY term: " & strTerm)
            End If

            ' The first word is the column, possibly qualified with the table name and possibly in
            ' brackets.
            Dim strName As String = astrParts(0)
            ' LastIndexOf finds the final dot, so everything before it is treated as the
            ' qualifier.
            Dim intDot As Integer = strName.LastIndexOf("."c)
            If intDot >= 0 Then
                ' The qualifier, with outer brackets trimmed, must be eaSite in any case.
                ' "[eaSite].[SiteID]" passes, while "dbo.eaSite.SiteID" leaves "dbo.eaSite" as the
                ' qualifier and is refused.
                If Not String.Equals(strName.Substring(0, intDot).Trim("["c, "]"c), "eaSite", StringComparison.OrdinalIgnoreCase) Then
                    Throw New ArgumentException("Invalid ORDER BY term: " & strTerm)
                End If
                ' Only the part after the dot goes on to the column check: "eaSite.[ZoneID]"
                ' continues as "[ZoneID]".
                strName = strName.Substring(intDot + 1)
            End If
            ' Brackets are removed only when they enclose at least one character, so "[ZoneID]"
            ' becomes "ZoneID" while "[]" or "[ZoneID" stay as they are and then fail the column
            ' lookup.
            If strName.Length > 2 AndAlso strName.StartsWith("[") AndAlso strName.EndsWith("]") Then
                strName = strName.Substring(1, strName.Length - 2)
            End If

            ' Array.Find returns the listed spelling or Nothing; with the example, "siteName"
            ' yields "SiteName" and "ZoneID" yields "ZoneID".
            Dim strColumn As String = Array.Find(astrColumns, Function(c) String.Equals(c, strName, StringComparison.OrdinalIgnoreCase))
            If strColumn Is Nothing Then
                Throw New ArgumentException("Invalid ORDER BY column: " & strTerm)
            End If

            ' A term with no direction sorts ascending; a given direction is uppercased, so "desc"
            ' becomes "DESC", and any other word is refused.
            Dim strDirection As String = "ASC"
            If astrParts.Length = 2 Then
                strDirection = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
                    Throw New ArgumentException("Invalid ORDER BY direction: " & strTerm)
                End If
            End If

            ' The output always brackets the canonical name and states the direction, giving
            ' "[SiteName] DESC" for the first example term and "[ZoneID] ASC" for the second.
            alTerms.Add("[" & strColumn & "] " & strDirection)
        Next

        ' The example returns "[SiteName] DESC, [ZoneID] ASC", which the callers append after
        ' ORDER BY.
        Return String.Join(", ", alTerms.ToArray())

    End Function

#End Region ' "Selecting"

#Region " Deleting "

    ''' <summary>
    ''' Delete a record from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    Friend Shared Sub Delete(ByVal lngSiteID As Long)

        ' Deletes the row whose SiteID equals lngSiteID on a connection opened here. No match
        ' deletes nothing and raises no error. A server refusal, for example from a reference to
        ' the site in another table, reaches the caller wrapped with the clseaSite.Delete prefix.
        Try
            Dim strSQL As String = "DELETE FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using conn As New SqlClient.SqlConnection(gConnectionString)

                conn.Open()

                Using cmd As New SqlClient.SqlCommand(strSQL, conn)

                    ' AddWithValue sends the Long as BIGINT.
                    cmd.Parameters.AddWithValue("@SiteID", lngSiteID)
                    ' The affected-row count is discarded, so callers cannot tell from this call
                    ' whether a row existed.
                    cmd.ExecuteNonQuery()

                End Using

                conn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Delete: Error deleting data from table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete a record from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long)

        ' Deletes by SiteID on the caller's open connection, which is neither opened nor closed
        ' here. With a local transaction pending on scConnection SqlClient rejects this command;
        ' the transaction overload covers that case.
        Try
            Dim strSQL As String = "DELETE FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Delete: Error deleting data from table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete a record from the eaSite table.
    ''' </summary>
    ''' <param name="lngSiteID">eaSite.SiteID mapped BIGINT field. Primary Key.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngSiteID As Long)

        ' Deletes by SiteID inside the caller's transaction; the row stays recoverable by a
        ' rollback until the caller commits.
        Try
            Dim strSQL As String = "DELETE FROM [eaSite] WHERE [SiteID] = @SiteID"

            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                cmd.Parameters.AddWithValue("@SiteID", lngSiteID)
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.Delete: Error deleting data from table ""eaSite"": " & ex.Message, ex)
        End Try

    End Sub

#End Region ' "Deleting"

#Region " Public utility methods. These will typically need to be modified. "

    ''' <summary>
    ''' Returns a System.Data.DataRow from the supplied table whose field values match the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">A param array of System.Data.SqlClient.SqlParameter objects to match values to. These should be treated as being privately named to this function.</param>
    ''' <returns>System.Data.DataRow</returns>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Filters a DataTable already in memory rather than querying the server, and returns the
        ' first matching row or Nothing. Each parameter becomes a DataTable expression such as
        ' SiteName = 'North' AND ZoneID = 7, with the name minus its first character as the
        ' column. The supplied table need not come from this class, as long as it has the named
        ' columns.
        Dim alFields As New List(Of String)

        Try
            ' Names must start with @; Substring(1) below removes exactly that one character.
            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Strings are quoted with single quotes and any embedded quote is doubled, so the
                ' value North's becomes SiteName = 'North''s'.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (spParameter.Value) Is Boolean Then
                    alFields.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, Boolean) & "'")
                ElseIf TypeOf (spParameter.Value) Is DateTime Then
                    alFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    alFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If
            Next

            ' An empty parameter array makes the filter an empty string, which Select treats as no
            ' filter, so the first row of the whole table is returned. Column names are not
            ' bracketed, so they must be plain identifiers like the eaSite column names.
            Dim rows() As DataRow = dtTable.Select(String.Join(" AND ", alFields.ToArray()))
            ' Select returns an empty array when nothing matches; either an empty array or Nothing
            ' gives a Nothing result.
            If rows Is Nothing OrElse rows.Length = 0 Then
                Return Nothing
            Else
                ' The row returned belongs to dtTable itself, not a copy, so editing it changes
                ' the caller's table.
                Return rows(0)
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.LookupDataRowFromTable: Error filtering data in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a collection of System.Data.DataRow objects copied from the supplied table whose field values match the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">A param array of System.Data.SqlClient.SqlParameter objects to match values to. These should be treated as being privately named to this function.</param>
    ''' <returns>System.Data.DataTable</returns>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Filters an in-memory DataTable with the same expression rules as LookupDataRowFromTable
        ' and returns every match as copies in a new table.
        Dim alFields As New List(Of String)

        Try
            ' Clone copies the columns and constraints without any rows, so dtReturn starts empty
            ' but shaped like dtTable.
            Dim dtReturn As DataTable = dtTable.Clone()
            For Each spParameter As SqlClient.SqlParameter In aspParams
                If Not (spParameter.ParameterName.StartsWith("@")) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                End If
                ' Strings are quoted with embedded quotes doubled; the other branches handle
                ' Boolean, DateTime and numeric values, and any other type is refused.
                If TypeOf (spParameter.Value) Is String Then
                    alFields.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf (spParameter.Value) Is Boolean Then
                    alFields.Add(spParameter.ParameterName.Substring(1) & " = '" & CType(spParameter.Value, Boolean) & "'")
                ElseIf TypeOf (spParameter.Value) Is DateTime Then
                    alFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParameter.ParameterName.Substring(1) & " = #{0}#", spParameter.Value))
                ElseIf IsNumeric(spParameter.Value) Then
                    alFields.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParameter.ParameterName.Substring(1) & " = {0}", spParameter.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParameter.Value.GetType().ToString() & "' on field [" & spParameter.ParameterName.Substring(1) & "]")
                End If
            Next

            ' With no parameters the filter is empty and every row of dtTable is selected.
            Dim rows() As DataRow = dtTable.Select(String.Join(" AND ", alFields.ToArray()))
            If Not rows Is Nothing Then
                For Each row As DataRow In rows
                    ' ImportRow copies each row's values and row state into dtReturn, so changing
                    ' the result leaves dtTable unchanged.
                    dtReturn.ImportRow(row)
                Next
            End If
            ' No match returns the empty clone rather than Nothing.
            Return dtReturn

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaSite.LookupDataTableFromTable: Error filtering data in table ""eaSite"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Looks up the SiteName for a SiteID on a connection opened here. If several rows come back,
    ''' the last one read wins. The Catch is empty, so any failure, including a NULL SiteName that
    ''' CType cannot turn into a String, leaves the result as Nothing; Nothing is also returned when
    ''' no row is found.
    ''' </summary>
    Public Shared Function GetSiteName(ByVal lngSiteID As Long) As String

        Dim strSql As String
        Dim strSiteName As String

        Try

            strSql = "SELECT SiteName FROM eaSite WHERE (SiteID LIKE @SiteID)"

            ' The Using block closes the connection when it ends, including when the reader
            ' throws.
            Using cn As New SqlClient.SqlConnection(gConnectionString)
                Dim myCommand As New SqlClient.SqlCommand(strSql, cn)
                cn.Open()
                myCommand.Parameters.AddWithValue("@SiteID", lngSiteID).Value = lngSiteID
                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                ' Each row overwrites strSiteName, so only the value from the last row read is
                ' kept.
                While myReader.Read()
                    strSiteName = CType(myReader(0), String)
                End While
                myReader.Close()
            End Using
        Catch ex As Exception
        End Try

        ' strSiteName has no initial value, so it is Nothing unless a row was read successfully.
        Return strSiteName

    End Function

    ''' <summary>
    ''' Opens its own connection. Returns 0 when no site has this name. Errors reach the caller.
    ''' </summary>
    Friend Shared Function GetID(ByVal strSiteName As String) As Long

        Dim strSql As String
        Dim sID As Long = 0

        Try

            ' The whole name must match; '%', '_' and '[' in strSiteName are ordinary characters,
            ' and case sensitivity follows the column collation.
            strSql = "SELECT SiteID FROM eaSite WHERE (SiteName = @SiteName)"

            ' The connection is closed by the Using block even when the reader throws; the
            ' exception then reaches the Catch below.
            Using cn As New SqlClient.SqlConnection(gConnectionString)
                Dim myCommand As New SqlClient.SqlCommand(strSql, cn)
                cn.Open()
                myCommand.Parameters.AddWithValue("@SiteName", strSiteName).Value = strSiteName
                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                ' When several sites share the name, each row overwrites sID and the one read last
                ' is returned; without ORDER BY that order is not fixed.
                While myReader.Read()
                    ' CType converts the boxed SiteID to Long whatever integer type the reader
                    ' returns.
                    sID = CType(myReader(0), Long)
                End While
                myReader.Close()
            End Using
        Catch ex As Exception
            ' Failures are wrapped with the clseaSite.GetID prefix and keep the original exception
            ' inside.
            Throw New ApplicationException("clseaSite.GetID: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return sID

    End Function

    ''' <summary>
    '''     Checks whether the given site id exists. Returns siteid
    '''     or 0 if not found
    ''' </summary>
    ''' <returns>siteid</returns>
    Friend Shared Function CheckID(ByVal SqlConnection As SqlClient.SqlConnection, ByVal lngSiteID As Long) As Long

        ' Returns lngSiteID itself when a row with that SiteID exists and 0 otherwise, on the
        ' caller's connection. Because 0 means not found, a site whose SiteID is 0 cannot be told
        ' apart from a missing one.
        Dim strSql As String
        Dim sID As Long = 0

        Try

            ' Exact comparison on SiteID, so at most the rows with that one ID are read.
            strSql = "SELECT SiteID FROM eaSite WHERE (SiteID = @SiteID)"

            Using myCommand As New SqlClient.SqlCommand(strSql, SqlConnection)

                ' AddWithValue sends the Long as BIGINT.
                myCommand.Parameters.AddWithValue("@SiteID", lngSiteID)

                ' ExecuteReader needs the caller's connection open. A closed connection throws,
                ' and the error reaches the caller.
                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                While myReader.Read()
                    ' The value read back equals lngSiteID, so the result is either that ID or the
                    ' initial 0.
                    sID = CType(myReader(0), Long)
                End While
                myReader.Close()
            End Using
        Catch ex As Exception
            ' Errors, including a closed connection, are wrapped with the clseaSite.CheckID
            ' prefix.
            Throw New ApplicationException("clseaSite.CheckID: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return sID

    End Function

    ''' <summary>
    '''     Checks whether the given site name exists. Returns siteid
    '''     or 0 if not found
    ''' </summary>
    ''' <returns>siteid</returns>
    Friend Shared Function GetID(ByVal SqlConnection As SqlClient.SqlConnection, ByVal strSiteName As String) As Long

        ' Same matching as GetID above, on the caller's open connection. Returns 0 when there is
        ' no match; errors reach the caller.
        Dim strSql As String
        Dim sID As Long = 0

        Try

            strSql = "SELECT SiteID FROM eaSite WHERE (SiteName = @SiteName)"

            Using myCommand As New SqlClient.SqlCommand(strSql, SqlConnection)

                myCommand.Parameters.AddWithValue("@SiteName", strSiteName)

                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                ' As in the self-connecting GetID, the last row read wins when several sites share
                ' the name.
                While myReader.Read()
                    sID = CType(myReader(0), Long)
                End While
                myReader.Close()
            End Using
        Catch ex As Exception
            ' The wrapped message uses the same clseaSite.GetID prefix as the other overload.
            Throw New ApplicationException("clseaSite.GetID: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return sID

    End Function

    ''' <summary>
    ''' Searches sites by zone, name fragment and active flag and returns six columns, without
    ''' SiteConnectionString, SiteGUID or SiteIsHQ. A zone of 0 means any zone. The name is matched
    ''' anywhere in SiteName, so "North" finds "North Depot" and "Far North". Errors are logged
    ''' through mdlLogging.LogError and the method then returns Nothing instead of throwing.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngZoneID As Long, ByVal strSiteName As String, ByVal blnIsActive As Boolean) As DataSet

        Dim strSql As String
        Dim ds As DataSet

        Try

            ' Zone 0 selects the query without a ZoneID condition; any other value restricts
            ' results to that zone.
            If lngZoneID = 0 Then
                ' CType(True, Integer) is -1 in Visual Basic, so Math.Abs turns True into 1 and
                ' False into 0, matching the bit values of SiteIsActive. With blnIsActive False
                ' the condition reads (SiteIsActive = 0).
                strSql = "SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID FROM eaSite WHERE (SiteName LIKE N'%' + @SiteName + N'%') AND (SiteIsActive = " & Math.Abs(CType(blnIsActive, Integer)) & ")"
            Else
                ' lngZoneID is a Long, so it is written into the text as plain digits; zone 12
                ' gives (ZoneID = 12).
                strSql = "SELECT SiteID, SiteName, SiteDescription, SiteNotes, SiteIsActive, ZoneID FROM eaSite WHERE (ZoneID = " & lngZoneID & ") AND (SiteName LIKE N'%' + @SiteName + N'%') AND (SiteIsActive = " & Math.Abs(CType(blnIsActive, Integer)) & ")"
            End If

            ' If(strSiteName, "") turns Nothing into an empty string, so the pattern becomes %%
            ' and matches every non-NULL name. Because the value is joined into the LIKE pattern,
            ' % and _ typed by the user also act as wildcards.
            ds = SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSql, New SqlClient.SqlParameter() {New SqlClient.SqlParameter("@SiteName", If(strSiteName, ""))})
        Catch ex As Exception
            ' Only the message is logged; ds is left unassigned, so the caller receives Nothing.
            mdlLogging.LogError("Error " & ex.Message)
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Both the zone and the name must match. Returns 0 when none does. Errors reach the caller. cnn must be
    ''' open and is not closed here.
    ''' </summary>
    Friend Shared Function GetIDInZone(ByVal cnn As SqlClient.SqlConnection, ByVal lngZoneID As Long, ByVal strSiteName As String) As Long

        Dim strSql As String
        Dim sID As Long = 0

        Try

            ' Both conditions must hold, and SiteName is compared with =, so no LIKE wildcards
            ' apply.
            strSql = "SELECT SiteID FROM eaSite WHERE (ZoneID = @ZoneID) AND (SiteName = @SiteName)"

            Dim myCommand As New SqlClient.SqlCommand(strSql, cnn)
            myCommand.Parameters.AddWithValue("@SiteName", strSiteName).Value = strSiteName
            myCommand.Parameters.AddWithValue("@ZoneID", lngZoneID).Value = lngZoneID
            Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
            ' The last matching row read sets sID; 0 remains when none matches.
            While myReader.Read()
                sID = CType(myReader(0), Long)
            End While
            myReader.Close()

        Catch ex As Exception
            ' Failures are wrapped with the clseaSite.GetIDInZone prefix and reach the caller.
            Throw New ApplicationException("clseaSite.GetIDInZone: Error retrieving data from table ""eaSite"": " & ex.Message, ex)
        End Try

        Return sID

    End Function

    ''' <summary>
    ''' Looks up the SiteID for a name within a zone on a connection opened here, returning
    ''' lngDefault when none matches. Example: GetIDInZone(3, "North", -1) returns -1 when no site
    ''' named North is in zone 3. The Catch is empty, so any failure also returns lngDefault, and
    ''' callers cannot tell an error from a missing site.
    ''' </summary>
    Friend Shared Function GetIDInZone(ByVal lngZoneID As Long, ByVal strSiteName As String, Optional ByVal lngDefault As Long = 0) As Long

        Dim strSql As String
        ' Starting from lngDefault lets the caller choose the not-found value; it is overwritten
        ' only by a row actually read.
        Dim sID As Long = lngDefault

        Try

            strSql = "SELECT SiteID FROM eaSite WHERE (ZoneID = @ZoneID) AND (SiteName = @SiteName)"

            Using cn As New SqlClient.SqlConnection(gConnectionString)

                Dim myCommand As New SqlClient.SqlCommand(strSql, cn)

                ' The connection opens after the command is created but before parameters are
                ' added; the order does not affect the query.
                cn.Open()
                myCommand.Parameters.AddWithValue("@SiteName", strSiteName).Value = strSiteName
                myCommand.Parameters.AddWithValue("@ZoneID", lngZoneID).Value = lngZoneID
                Dim myReader As SqlClient.SqlDataReader = myCommand.ExecuteReader()
                While myReader.Read()
                    ' When several rows match, the last one read is returned.
                    sID = CType(myReader(0), Long)
                End While
                myReader.Close()

            End Using

        Catch ex As Exception
        End Try

        Return sID

    End Function

    ''' <summary>
    ''' Replaces a NULL SiteIsHQ with 0 on every row that has one and leaves rows already holding 0
    ''' or 1 alone, so running it twice changes nothing the second time. There is no Try, so a
    ''' SqlException reaches the caller as it is, not wrapped.
    ''' </summary>
    Friend Shared Sub UpdateIsHQ()

        Dim strSql As String = "UPDATE eaSite SET SiteIsHQ = @SiteIsHQ WHERE (SiteIsHQ IS NULL)"

        Using conn As New System.Data.SqlClient.SqlConnection(gConnectionString)
            conn.Open()
            Using comm As New SqlClient.SqlCommand(strSql, conn)
                ' The parameter is inferred as a bit from the Boolean False.
                comm.Parameters.AddWithValue("@SiteIsHQ", False)
                comm.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Sets SiteIsHQ to 0 on every row, NULL ones included, since the statement has no WHERE
    ''' clause. Afterwards no site is marked HQ until another update sets one. Errors are not
    ''' wrapped.
    ''' </summary>
    Friend Shared Sub SetHQStatusFalse()

        Dim strSql As String = "UPDATE eaSite SET SiteIsHQ = @SiteIsHQ"

        Using conn As New System.Data.SqlClient.SqlConnection(gConnectionString)
            conn.Open()
            Using comm As New SqlClient.SqlCommand(strSql, conn)
                comm.Parameters.AddWithValue("@SiteIsHQ", False)
                comm.ExecuteNonQuery()
            End Using
            conn.Close()
        End Using

    End Sub

    ''' <summary>
    ''' Gives every site whose SiteGUID is NULL a new GUID. It first reads the IDs of those rows
    ''' into a DataSet, closes that connection, then opens a second connection and updates the rows
    ''' one at a time. There is no transaction: if an update fails partway, rows already done keep
    ''' their new GUIDs and the exception reaches the caller unwrapped, and a later call picks up
    ''' only the rows still NULL.
    ''' </summary>
    Friend Shared Sub UpdateGUID()

        Dim strSql As String
        Dim ds As New DataSet
        Dim guidSite As Guid


        ' The list of rows is taken once, before any update, so rows that gain a NULL GUID during
        ' the loop are left for the next call.
        strSql = "SELECT SiteID FROM eaSite WHERE(SiteGUID Is NULL)"

        Using con As New SqlClient.SqlConnection(gConnectionString)
            Dim com As New SqlClient.SqlCommand(strSql, con)
            con.Open()
            Dim da As New SqlClient.SqlDataAdapter(com)
            ' The adapter fills a table named eaSite that holds only the SiteID column.
            da.Fill(ds, "eaSite")
            con.Close()
        End Using

        ' A second connection is used for the updates; the first was closed when its Using block
        ' ended.
        Using conn As New SqlClient.SqlConnection(gConnectionString)
            conn.Open()

            ' The loop runs from 0 to Count - 1, so an empty result runs no updates.
            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' Guid.NewGuid produces a fresh value for each row, so no two rows updated here
                ' receive the same GUID.
                guidSite = Guid.NewGuid


                strSql = "UPDATE eaSite SET SiteGUID = @SiteGUID WHERE (SiteID = @SiteID)"

                Using comm As New SqlClient.SqlCommand(strSql, conn)
                    ' The SiteID is passed as the boxed value from the DataRow, and AddWithValue
                    ' infers the SQL type from it.
                    comm.Parameters.AddWithValue("@SiteID", ds.Tables(0).Rows(i).Item("SiteID"))
                    comm.Parameters.AddWithValue("@SiteGUID", guidSite)
                    comm.ExecuteNonQuery()
                End Using
            Next

            conn.Close()

        End Using

    End Sub

    Public Shared Function ChangeStatus(ByVal lngSiteID As Long, ByVal blnIsActive As Boolean) As Long

        ' A single named parameter means only SiteIsActive changes; the other columns keep their
        ' values.
        clseaSite.Update(lngSiteID, New SqlClient.SqlParameter("@SiteIsActive", blnIsActive))

        ' The constant -1 carries no row count; callers that need to know whether the site exists
        ' can check with CheckID first.
        Return -1

    End Function

#End Region ' "Public Utility Methods (These will typically need to be modified)"

End Class

#End Region ' "clseaSite"
