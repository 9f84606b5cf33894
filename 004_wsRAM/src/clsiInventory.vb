' Writes single rows into the iInventory table through parameterized SQL Server INSERT statements,
' with one overload for each way a caller can supply the data. Callers pass either typed values or
' a DataRow, and either let the server assign InventoryID (the "AutoKeys" and Long-returning
' forms, which read the new key back with SELECT @@Identity) or supply InventoryID themselves (the
' "ManualKeys" and explicit-ID forms). Overloads without a connection argument open and close
' their own connection from ApplicationVariables.gConnectionString. Overloads that take a
' SqlConnection use the caller's already-open connection and leave it open. Every failure except a
' thread abort is rethrown as an ApplicationException that wraps the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsiInventory

#Region " INSERT functions "

    '/--------------------------------------------------------------------/
    '/--- INSERT - With Unique Key(s) ----------------------------------/
    '/--------------------------------------------------------------------/

    Friend Shared Function Insert( _
        ByVal intInventoryMinStockQty As Integer, _
        ByVal intInventoryMaxStockQty As Integer, _
        ByVal intInventoryReorderStockQty As Integer, _
        ByVal intInventoryPackedQty As Integer, _
        ByVal intInventoryInStockQty As Integer, _
        ByVal decAssetID As Decimal, _
        ByVal strInventoryUnit As String, _
        ByVal decInventoryCost As Decimal, _
        ByVal decLocationID As Decimal, _
        ByVal decDepartmentID As Decimal, _
        ByVal strInventorySync As String) As Long

        ' Inserts one row from typed values on a private connection and returns the InventoryID
        ' the server generated for it.
        Try

            Dim strSQL As String

            ' InventoryID is left out of the column list so the identity column assigns it; the
            ' same eleven columns and placeholders appear in every auto-key overload and must stay
            ' in matching order.
            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            ' A new connection is built per call from the shared connection string; the Using
            ' block disposes it even when the insert throws.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Each parameter name must match a placeholder in strSQL exactly, and the
                    ' SqlDbType fixes how the server receives the value rather than leaving
                    ' ADO.NET to infer it.
                    scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = intInventoryMinStockQty
                    scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = intInventoryMaxStockQty
                    scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = intInventoryReorderStockQty
                    scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = intInventoryPackedQty
                    scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = intInventoryInStockQty
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    ' Only InventorySync gets a Nothing check, so strInventoryUnit must be a real
                    ' string: a parameter whose Value is Nothing is treated as not supplied and
                    ' the command fails.
                    scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = strInventoryUnit
                    scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = decInventoryCost
                    scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = decDepartmentID
                    ' A VB Nothing is turned into DBNull.Value so the column is stored as SQL NULL
                    ' instead of the command rejecting the parameter.
                    If strInventorySync Is Nothing Then
                        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = strInventorySync
                    End If

                    ' The affected-row count is discarded; a failed insert surfaces as a
                    ' SqlException, which the Catch below wraps.
                    scCommand.ExecuteNonQuery()

                End Using

                ' @@Identity is scoped to the session, so it must run on this same open connection
                ' right after the insert; on a fresh connection it would not see this row's key.
                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    ' @@Identity comes back as a numeric value, so ExecuteScalar yields a Decimal
                    ' that CLng narrows, for example 42D to 42L; assigning to the function name
                    ' sets the return value.
                    Insert = CLng(scCommand.ExecuteScalar())
                End Using

                ' The connection closes here on success; if an earlier line throws, the disposal
                ' at End Using closes it instead.
                scConnection.Close()

            End Using


        Catch thrEx As Threading.ThreadAbortException

            ' Listed before the general handler because the first matching Catch wins; rethrowing
            ' as-is keeps a thread abort from being wrapped into an ApplicationException.
            Throw

        Catch ex As Exception

            ' The original exception is kept as InnerException and its message is appended, so
            ' callers see the table name and the underlying SQL error together.
            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Inserts one row with an InventoryID chosen by the caller, on a private connection; nothing
    ''' is returned because the key is already known.
    ''' </summary>
    Friend Shared Sub Insert( _
        ByVal lngInventoryID As Long, _
        ByVal intInventoryMinStockQty As Integer, _
        ByVal intInventoryMaxStockQty As Integer, _
        ByVal intInventoryReorderStockQty As Integer, _
        ByVal intInventoryPackedQty As Integer, _
        ByVal intInventoryInStockQty As Integer, _
        ByVal decAssetID As Decimal, _
        ByVal strInventoryUnit As String, _
        ByVal decInventoryCost As Decimal, _
        ByVal decLocationID As Decimal, _
        ByVal decDepartmentID As Decimal, _
        ByVal strInventorySync As String)

        Try

            Dim strSQL As String

            ' Writing an explicit value into the identity column needs IDENTITY_INSERT on; it is
            ' switched on and back off inside the same batch because a session may have it on for
            ' only one table at a time.
            strSQL = "SET IDENTITY_INSERT [iInventory] ON; INSERT INTO [iInventory] (" & _
            "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync); SET IDENTITY_INSERT [iInventory] OFF"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' InventoryID is sent as BigInt to match the Long argument; the remaining
                    ' parameters are bound the same way as in the auto-key form.
                    scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = lngInventoryID
                    scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = intInventoryMinStockQty
                    scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = intInventoryMaxStockQty
                    scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = intInventoryReorderStockQty
                    scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = intInventoryPackedQty
                    scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = intInventoryInStockQty
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = strInventoryUnit
                    scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = decInventoryCost
                    scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = decDepartmentID
                    ' Same Nothing-to-DBNull mapping as the auto-key form, so both paths store a
                    ' missing InventorySync as NULL.
                    If strInventorySync Is Nothing Then
                        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = strInventorySync
                    End If

                    ' No identity read follows, since the caller supplied the key.
                    scCommand.ExecuteNonQuery()

                End Using

                ' Closed here on success; End Using still disposes the connection on the error
                ' path.
                scConnection.Close()

            End Using

        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped the same way as the other overloads, keeping the original exception as
            ' InnerException.
            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub

    '/--------------------------------------------------------------------/
    '/--- INSERT - With Auto-Increment and/or with Default Field Value(s) --------------/
    '/--------------------------------------------------------------------/

    Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)

        ' Inserts the values held in a DataRow on a private connection, then writes the generated
        ' InventoryID back into that same row so the caller's in-memory data carries the new key.
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' Values are read from the row's current version as Object; a DBNull in the
                    ' row passes straight through as SQL NULL, and a missing column name raises an
                    ' ArgumentException that ends up wrapped below.
                    scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = drRow("InventoryMinStockQty")
                    scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = drRow("InventoryMaxStockQty")
                    scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = drRow("InventoryReorderStockQty")
                    scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = drRow("InventoryPackedQty")
                    scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = drRow("InventoryInStockQty")
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
                    scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = drRow("InventoryUnit")
                    scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = drRow("InventoryCost")
                    scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = drRow("LocationID")
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = drRow("DepartmentID")
                    ' No Nothing check is needed here because DataRow cells hold DBNull rather
                    ' than Nothing for empty values.
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = drRow("InventorySync")

                    scCommand.ExecuteNonQuery()

                End Using

                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    ' The key read from @@Identity is assigned into the row, so the row's
                    ' InventoryID column must be writable; a ReadOnly column would throw here
                    ' after the insert has already been committed.
                    drRow("InventoryID") = scCommand.ExecuteScalar()
                End Using

                ' Closed on success; the Using disposal covers the error path.
                scConnection.Close()

            End Using


        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' The prefix names InsertAutoKeys, so the wrapped message shows which overload failed.
            Throw New System.ApplicationException("clsiInventory.InsertAutoKeys: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Inserts a DataRow whose InventoryID is already filled in, on a private connection, with
    ''' IDENTITY_INSERT switched on around the statement.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)

        Try

            Dim strSQL As String

            ' Same ON/INSERT/OFF batch as the explicit-ID Insert, so this session's
            ' IDENTITY_INSERT setting for the table is left off when the batch finishes.
            strSQL = "SET IDENTITY_INSERT [iInventory] ON; INSERT INTO [iInventory] (" & _
            "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync); SET IDENTITY_INSERT [iInventory] OFF"

            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)

                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    ' The row must already hold an InventoryID; a DBNull there would try to put
                    ' NULL into the key column and the insert would fail.
                    scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = drRow("InventoryID")
                    scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = drRow("InventoryMinStockQty")
                    scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = drRow("InventoryMaxStockQty")
                    scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = drRow("InventoryReorderStockQty")
                    scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = drRow("InventoryPackedQty")
                    scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = drRow("InventoryInStockQty")
                    scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
                    scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = drRow("InventoryUnit")
                    scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = drRow("InventoryCost")
                    scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = drRow("LocationID")
                    scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = drRow("DepartmentID")
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = drRow("InventorySync")

                    ' Nothing is written back to the row because its key was provided by the
                    ' caller.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Failure is reported as an ApplicationException with the original exception kept
            ' inside.
            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub

    '/--------------------------------------------------------------------/
    '/--- INSERT - With Unique Key(s) ----------------------------------/
    '/--------------------------------------------------------------------/

    Friend Shared Function Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal intInventoryMinStockQty As Integer, _
        ByVal intInventoryMaxStockQty As Integer, _
        ByVal intInventoryReorderStockQty As Integer, _
        ByVal intInventoryPackedQty As Integer, _
        ByVal intInventoryInStockQty As Integer, _
        ByVal decAssetID As Decimal, _
        ByVal strInventoryUnit As String, _
        ByVal decInventoryCost As Decimal, _
        ByVal decLocationID As Decimal, _
        ByVal decDepartmentID As Decimal, _
        ByVal strInventorySync As String) As Long

        ' Same insert as the first overload but on a connection the caller owns: it must already
        ' be open, and it is neither opened, closed nor disposed here, so the caller can run
        ' several inserts on one session.
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            ' The command gets no Transaction, so the caller's connection must not have a pending
            ' local SqlTransaction, or execution fails.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = intInventoryMinStockQty
                scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = intInventoryMaxStockQty
                scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = intInventoryReorderStockQty
                scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = intInventoryPackedQty
                scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = intInventoryInStockQty
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = strInventoryUnit
                scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = decInventoryCost
                scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = decDepartmentID
                If strInventorySync Is Nothing Then
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = strInventorySync
                End If

                scCommand.ExecuteNonQuery()

            End Using

            ' Because the caller's connection stays open, @@Identity still sees the insert just
            ' made on this session.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' Returning from inside the Using still disposes the command before control leaves
                ' the function.
                Return CLng(scCommand.ExecuteScalar())
            End Using


        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Wrapped like every other overload; the caller's connection is left in whatever state
            ' the error left it.
            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Inserts a row with a caller-chosen InventoryID on the caller's open connection, without
    ''' returning a key.
    ''' </summary>
    Friend Shared Sub Insert( _
        ByVal scConnection As SqlConnection, _
        ByVal lngInventoryID As Long, _
        ByVal intInventoryMinStockQty As Integer, _
        ByVal intInventoryMaxStockQty As Integer, _
        ByVal intInventoryReorderStockQty As Integer, _
        ByVal intInventoryPackedQty As Integer, _
        ByVal intInventoryInStockQty As Integer, _
        ByVal decAssetID As Decimal, _
        ByVal strInventoryUnit As String, _
        ByVal decInventoryCost As Decimal, _
        ByVal decLocationID As Decimal, _
        ByVal decDepartmentID As Decimal, _
        ByVal strInventorySync As String)

        Try

            Dim strSQL As String

            ' Unlike the private-connection forms, this statement does not switch IDENTITY_INSERT,
            ' so the caller must have it on for iInventory in this session before calling, or the
            ' explicit InventoryID is rejected.
            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = lngInventoryID
                scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = intInventoryMinStockQty
                scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = intInventoryMaxStockQty
                scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = intInventoryReorderStockQty
                scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = intInventoryPackedQty
                scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = intInventoryInStockQty
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = strInventoryUnit
                scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = decInventoryCost
                scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = decDepartmentID
                ' Nothing maps to DBNull here too, so this path stores a missing InventorySync the
                ' same way as the others.
                If strInventorySync Is Nothing Then
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = strInventorySync
                End If

                ' The caller's connection remains open after this, ready for further commands.
                scCommand.ExecuteNonQuery()

            End Using

        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub

    '/--------------------------------------------------------------------/
    '/--- INSERT - With Auto-Increment and/or with Default Field Value(s) --------------/
    '/--------------------------------------------------------------------/

    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)

        ' DataRow form on the caller's open connection: inserts the row's values, then writes the
        ' server-assigned InventoryID back into the row.
        Try

            Dim strSQL As String

            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Values are taken from the row exactly as stored, including DBNull, with the same
                ' column-to-placeholder mapping as the private-connection DataRow form.
                scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = drRow("InventoryMinStockQty")
                scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = drRow("InventoryMaxStockQty")
                scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = drRow("InventoryReorderStockQty")
                scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = drRow("InventoryPackedQty")
                scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = drRow("InventoryInStockQty")
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
                scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = drRow("InventoryUnit")
                scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = drRow("InventoryCost")
                scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = drRow("LocationID")
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = drRow("DepartmentID")
                scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = drRow("InventorySync")

                scCommand.ExecuteNonQuery()

            End Using

            ' Runs on the caller's connection, which is still open, so it reads the key created by
            ' the insert just above.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                ' The row's InventoryID column must accept assignment, or this throws after the
                ' row already exists in the table.
                drRow("InventoryID") = scCommand.ExecuteScalar()
            End Using


        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clsiInventory.InsertAutoKeys: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' DataRow form with the key taken from the row, on the caller's open connection; as with the
    ''' explicit-ID connection overload, IDENTITY_INSERT is not switched here.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)

        Try

            Dim strSQL As String

            ' Plain INSERT including InventoryID, which depends on the caller having enabled
            ' IDENTITY_INSERT for iInventory on this session.
            strSQL = "INSERT INTO [iInventory] (" & _
            "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync]" & _
            ") VALUES (@InventoryID, @InventoryMinStockQty, @InventoryMaxStockQty, @InventoryReorderStockQty, @InventoryPackedQty, @InventoryInStockQty, @AssetID, @InventoryUnit, @InventoryCost, @LocationID, @DepartmentID, @InventorySync)"

            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' The row's InventoryID is sent as BigInt and must be present; nothing is read
                ' back after the insert.
                scCommand.Parameters.Add("@InventoryID", SqlDbType.BigInt).Value = drRow("InventoryID")
                scCommand.Parameters.Add("@InventoryMinStockQty", SqlDbType.Int).Value = drRow("InventoryMinStockQty")
                scCommand.Parameters.Add("@InventoryMaxStockQty", SqlDbType.Int).Value = drRow("InventoryMaxStockQty")
                scCommand.Parameters.Add("@InventoryReorderStockQty", SqlDbType.Int).Value = drRow("InventoryReorderStockQty")
                scCommand.Parameters.Add("@InventoryPackedQty", SqlDbType.Int).Value = drRow("InventoryPackedQty")
                scCommand.Parameters.Add("@InventoryInStockQty", SqlDbType.Int).Value = drRow("InventoryInStockQty")
                scCommand.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow("AssetID")
                scCommand.Parameters.Add("@InventoryUnit", SqlDbType.VarChar).Value = drRow("InventoryUnit")
                scCommand.Parameters.Add("@InventoryCost", SqlDbType.Decimal).Value = drRow("InventoryCost")
                scCommand.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = drRow("LocationID")
                scCommand.Parameters.Add("@DepartmentID", SqlDbType.Decimal).Value = drRow("DepartmentID")
                scCommand.Parameters.Add("@InventorySync", SqlDbType.NVarChar).Value = drRow("InventorySync")

                ' The affected-row count is ignored; errors arrive as exceptions and are wrapped
                ' below.
                scCommand.ExecuteNonQuery()

            End Using


        Catch thrEx As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Thread aborts were rethrown above, so only other failures reach this wrapper.
            Throw New System.ApplicationException("clsiInventory.Insert: Error inserting record to table ""iInventory"": " & ex.Message, ex)

        End Try

    End Sub

#End Region


End Class
