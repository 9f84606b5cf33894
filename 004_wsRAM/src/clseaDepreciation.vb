' Reads and writes rows of the eaDepreciation SQL Server table through SqlClient commands,
' gathered in one class of Shared methods for inserting, updating, reading, deleting and filtering
' in memory. Most operations come in three forms: one opens its own connection from
' ApplicationVariables.gConnectionString, one runs on a connection the caller supplies, and one
' also enlists a transaction the caller supplies. Filtered reads turn each SqlParameter's name
' into a column name, so callers pick columns by naming parameters such as @AssetID. Sorted reads
' first pass their ORDER BY text through OrderByClause, which rebuilds it from a fixed column
' list. Most methods report failures as an ApplicationException that wraps the original error.
Imports ZenlaRixBusinessFramework
Imports System.Data.SqlClient

''' <summary>
''' NotInheritable and made only of Shared members, so it is used without instances. The ten-column
''' list from DepreciationID to DepreciationCurrentValue recurs in each SELECT and in OrderByClause.
''' Adding a column means editing every one of those places and the parameter lists of the insert
''' and update methods.
''' </summary>
Friend NotInheritable Class clseaDepreciation
    ''' <summary>
    ''' Insert a record into table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' The identifier of the inserted record.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function Insert(ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal) As Long
        ' Inserts one row and lets the server assign DepreciationID, then reads the new key back
        ' over the same open connection. Both commands must share that connection, because
        ' @@Identity reports the last identity value generated in the connection's session.
        ' Reading it over a fresh connection would not see this insert.
        Try
            ' Column names and placeholders line up one to one and in the same order. A new column
            ' needs an entry in both lists and a matching parameter below.
            Dim strSQL As String = "INSERT INTO [eaDepreciation] " &
                                        "([DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        ")"
            ' The connection lives only for this call. The Using block disposes it even when a
            ' command throws, so a failed insert leaves no open connection behind.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' NVarChar without a size lets SqlClient size the parameter from the value. A
                    ' Nothing purchase order is not mapped to DBNull, so its Value stays null and
                    ' the server reports the parameter as not supplied. Callers must therefore
                    ' pass a string, which may be empty.
                    scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                    ' Nothing becomes DBNull.Value, which sends SQL NULL. Leaving Value as Nothing
                    ' would omit the parameter instead, and the statement would fail.
                    If dtDepreciationBeginDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' A present date is sent as its underlying Date value, typed as SQL
                        ' datetime. SqlClient rejects dates outside that type's range before the
                        ' insert runs.
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                    End If

                    ' The purchase date is not nullable in this signature, so every row inserted
                    ' through this method carries one.
                    scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                    ' Same Nothing-to-DBNull mapping as the begin date, so a row that has never
                    ' been depreciated can be stored without a last depreciation date.
                    If dtDepreciationLastDepreciationDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                    End If

                    ' Money keeps four decimal places, so a finer fraction in the Decimal does not
                    ' survive the round trip. Its range ends near plus or minus 922 trillion, and
                    ' larger costs are rejected.
                    scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                    ' The salvage value is stored independently of the cost. Nothing here checks
                    ' that it is lower than the purchase cost.
                    scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                    ' AssetID is stored as given. No check in this method confirms that the asset
                    ' exists, so any such rule is left to the database.
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                    ' A 32-bit Int matches the Integer argument, so the period reaches the column
                    ' without any narrowing.
                    scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                    ' The current value is written exactly as the caller computed it. No code in
                    ' this class derives it from cost, salvage value or period.
                    scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                    ' The row count from ExecuteNonQuery is ignored. An insert that breaks a
                    ' constraint throws, and the handler below wraps the error.
                    scCommand.ExecuteNonQuery()

                End Using

                ' The lookup runs as a second batch on the still-open connection. If the insert
                ' produced no identity value, @@Identity is NULL, CLng fails on DBNull, and the
                ' caller receives an ApplicationException.
                Using command As New SqlCommand("SELECT @@Identity", scConnection)
                    ' Assigning to the function name sets the return value without leaving the
                    ' method, so the Using blocks still dispose the command and the connection
                    ' afterward.
                    Insert = CLng(command.ExecuteScalar)
                End Using

                ' The explicit Close comes before the Using block's Dispose, which would also
                ' close the connection. Removing this line changes nothing.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Catch order matters here. ThreadAbortException is caught first and rethrown
            ' unchanged, so the general handler below does not turn an aborting thread into an
            ' ApplicationException.
            Throw

        Catch ex As Exception
            ' Every other failure is wrapped, with the original kept as InnerException and its
            ' message prefixed by the method name. A constraint error, for example, reaches the
            ' caller as 'clseaDepreciation.Insert: Error inserting record to table
            ' "eaDepreciation": ' followed by the server's text.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Insert(ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Inserts one row with a DepreciationID chosen by the caller. Nothing is read back. The
        ' statement turns IDENTITY_INSERT ON for the table around the insert.
        Try
            ' SQL Server allows IDENTITY_INSERT to be ON for only one table per session at a time.
            ' Turning it ON needs ownership of the table or ALTER permission on it, so the login
            ' in gConnectionString must hold that permission.
            Dim strSQL As String = "SET IDENTITY_INSERT [eaDepreciation] ON; INSERT INTO [eaDepreciation] " &
                                        "([DepreciationID], " & _
                                        "[DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationID, " & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        "); SET IDENTITY_INSERT [eaDepreciation] OFF"
            ' A fresh connection for this call, so the IDENTITY_INSERT switch in the batch affects
            ' only this command's session.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's key is sent as BigInt. If DepreciationID is the table's key, a
                    ' value that already exists makes the insert fail, and the handler below wraps
                    ' that error.
                    scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                    ' The purchase order must not be Nothing, for the same reason as in the
                    ' auto-key overload: a null Value leaves the parameter unsent.
                    scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                    ' Optional dates follow the same rule as in the other inserts: Nothing goes to
                    ' the server as SQL NULL through DBNull.Value.
                    If dtDepreciationBeginDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                    End If

                    ' The purchase date is required, and datetime range limits apply just as they
                    ' do for the optional dates.
                    scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                    ' A last depreciation date that is absent is stored as NULL, so readers of the
                    ' row must allow DBNull in that column.
                    If dtDepreciationLastDepreciationDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                    End If

                    ' Cost, salvage value and current value use Money, whose four-place precision
                    ' applies to all three.
                    scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                    scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                    ' The asset reference is written without any lookup against other tables in
                    ' this method.
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                    scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                    scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                    ' Nothing is read back, because the key is already known to the caller.
                    scCommand.ExecuteNonQuery()
                End Using
                ' The connection is closed ahead of Dispose. The session, including its
                ' IDENTITY_INSERT setting, ends with it.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped, just as in the other Insert overloads.
            Throw

        Catch ex As Exception
            ' The message prefix matches the auto-key overload, so the text alone does not show
            ' which Insert form failed. The inner exception carries the server's details.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' The identifier of the inserted record.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal) As Long
        ' Same insert-and-read-back as the first overload, but on the caller's connection, which
        ' must already be open because ExecuteNonQuery does not open it. The caller keeps
        ' ownership: this method neither opens nor closes the connection.
        Try
            ' Identical column list to the self-connecting auto-key insert. DepreciationID is left
            ' out so that the server generates it.
            Dim strSQL As String = "INSERT INTO [eaDepreciation] " &
                                        "([DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        ")"
            ' No transaction is attached. If a local transaction is pending on this connection,
            ' SqlClient refuses a command whose Transaction is unset, so use the transaction
            ' overload in that case.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' A Nothing purchase order is not converted to DBNull, so callers must pass a
                ' string.
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' The nullable begin date becomes SQL NULL when it is absent.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' Same handling for the last depreciation date: Nothing is stored as NULL.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                ' Money parameters limit cost, salvage and current value to four decimal places.
                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' Runs on the shared connection, so any session settings the caller made earlier
                ' on it apply to this statement too.
                scCommand.ExecuteNonQuery()
            End Using

            ' Reads @@Identity on the same connection right after the insert. The connection must
            ' not serve other threads during this call, because a second insert between the two
            ' commands would change the value read.
            Using cmdLookup As New SqlCommand("SELECT @@Identity", scConnection)
                ' CLng converts the numeric @@Identity result to Long. A NULL result throws and is
                ' wrapped below.
                Insert = CLng(cmdLookup.ExecuteScalar)
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are, not wrapped.
            Throw

        Catch ex As Exception
            ' The wrapped error leaves the caller's connection open. Any cleanup is the caller's
            ' job.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Inserts a row with a DepreciationID chosen by the caller, on the caller's open
        ' connection. Unlike the self-connecting explicit-key overload, this statement does not
        ' set IDENTITY_INSERT. If DepreciationID is an identity column, the caller must turn
        ' IDENTITY_INSERT ON for eaDepreciation on this connection before the call and OFF after
        ' it.
        Try
            ' DepreciationID comes first in the column list, matching @DepreciationID first in
            ' VALUES.
            Dim strSQL As String = "INSERT INTO [eaDepreciation] " &
                                        "([DepreciationID], " & _
                                        "[DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationID, " & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        ")"
            ' The command is bound to the caller's connection only, with no transaction attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt matches the Long key, so the full 64-bit range is accepted.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                ' As in the other inserts, the purchase order string must not be Nothing.
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' The optional begin date is sent as SQL NULL when absent.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' The optional last depreciation date is handled the same way.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                ' AssetID is copied through as BigInt without any lookup.
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' Nothing is returned. The caller supplied the key and already has it.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are passed on unchanged.
            Throw

        Catch ex As Exception
            ' Failures are wrapped and the caller's connection stays open.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' The identifier of the inserted record.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal) As Long
        ' Transactional form of the auto-key insert. Both the INSERT and the identity lookup are
        ' enlisted in stTransaction, so a later rollback removes the row. The identity value that
        ' was returned stays used up, because SQL Server does not roll back identity counters.
        Try
            ' The same nine columns as the other auto-key inserts; the server supplies
            ' DepreciationID.
            Dim strSQL As String = "INSERT INTO [eaDepreciation] " &
                                        "([DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        ")"
            ' The three-argument constructor sets Transaction. The connection must be the one that
            ' the transaction belongs to, or SqlClient throws.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' A Nothing purchase order leaves the parameter unsent, so callers pass a string.
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' The begin date maps Nothing to DBNull, writing NULL inside the transaction.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' The last depreciation date uses the same mapping.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' Inside the transaction, the new row is visible to later commands on this
                ' connection before the commit.
                scCommand.ExecuteNonQuery()
            End Using

            ' The lookup command also carries the transaction. Without it, SqlClient would refuse
            ' to run the command on a connection with a pending transaction.
            Using cmdLookup As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' The key returned is valid for use in the same transaction, for example as the ID
                ' in a following Update call.
                Insert = CLng(cmdLookup.ExecuteScalar)
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown untouched.
            Throw

        Catch ex As Exception
            ' Errors are wrapped, but the transaction is left as it is. Rolling back is the
            ' caller's job.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Explicit-key insert inside the caller's transaction. As in the connection-only
        ' explicit-key overload, IDENTITY_INSERT is not switched here, so the caller sets it on
        ' the connection when DepreciationID is an identity column.
        Try
            ' This column list includes DepreciationID, unlike the auto-key inserts.
            Dim strSQL As String = "INSERT INTO [eaDepreciation] " &
                                        "([DepreciationID], " & _
                                        "[DepreciationPurchaseOrder], " & _
                                        "[DepreciationBeginDate], " & _
                                        "[DepreciationPurchaseDate], " & _
                                        "[DepreciationLastDepreciationDate], " & _
                                        "[DepreciationPurchaseCost], " & _
                                        "[DepreciationSalvageValue], " & _
                                        "[AssetID], " & _
                                        "[DepreciationPeriod], " & _
                                        "[DepreciationCurrentValue]" & _
                                        ") VALUES (" & _
                                        "@DepreciationID, " & _
                                        "@DepreciationPurchaseOrder, " & _
                                        "@DepreciationBeginDate, " & _
                                        "@DepreciationPurchaseDate, " & _
                                        "@DepreciationLastDepreciationDate, " & _
                                        "@DepreciationPurchaseCost, " & _
                                        "@DepreciationSalvageValue, " & _
                                        "@AssetID, " & _
                                        "@DepreciationPeriod, " & _
                                        "@DepreciationCurrentValue" & _
                                        ")"
            ' Enlisting the transaction makes this insert part of whatever unit of work the caller
            ' commits or rolls back.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's Long key is bound as BigInt.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' A missing begin date is stored as NULL.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' A missing last depreciation date is stored as NULL.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' No identity lookup follows, because the key came from the caller.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are passed on unchanged.
            Throw

        Catch ex As Exception
            ' The caller's transaction is left untouched on failure.
            Throw New ApplicationException("clseaDepreciation.Insert: Error inserting record to table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Overwrites every non-key column of the row whose DepreciationID matches. There is no
        ' partial update in this overload, so any field the caller wants to keep must be passed
        ' with its current value.
        Try
            ' The WHERE clause compares DepreciationID alone. An unknown key changes nothing and
            ' raises no error, because the affected-row count from ExecuteNonQuery is not checked.
            Dim strSQL As String = "UPDATE [eaDepreciation] SET " & _
                            "[DepreciationPurchaseOrder] = @DepreciationPurchaseOrder, " & _
                            "[DepreciationBeginDate] = @DepreciationBeginDate, " & _
                            "[DepreciationPurchaseDate] = @DepreciationPurchaseDate, " & _
                            "[DepreciationLastDepreciationDate] = @DepreciationLastDepreciationDate, " & _
                            "[DepreciationPurchaseCost] = @DepreciationPurchaseCost, " & _
                            "[DepreciationSalvageValue] = @DepreciationSalvageValue, " & _
                            "[AssetID] = @AssetID, " & _
                            "[DepreciationPeriod] = @DepreciationPeriod, " & _
                            "[DepreciationCurrentValue] = @DepreciationCurrentValue " & _
                            "WHERE [DepreciationID] = @DepreciationID"
            ' This overload opens its own connection, so the update commits as soon as the
            ' statement finishes.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key parameter is added first, but SqlClient binds parameters by name, so
                    ' their order in the collection does not matter.
                    scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                    ' A Nothing purchase order would leave its parameter unsent, so callers pass
                    ' the existing value when it should not change.
                    scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                    ' Passing Nothing clears any stored begin date to NULL. This overload offers
                    ' no way to leave the column unchanged.
                    If dtDepreciationBeginDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                    End If

                    scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                    ' Nothing also clears the last depreciation date.
                    If dtDepreciationLastDepreciationDate Is Nothing Then
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                    End If

                    ' All three Money columns are rewritten on every call, even when their values
                    ' are unchanged.
                    scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                    scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                    ' AssetID is rewritten as well, so this call can move a depreciation row to
                    ' another asset.
                    scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                    scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                    scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                    ' Zero, one or more rows may be affected; the count is discarded.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closes the connection before the Using block disposes it.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw

        Catch ex As Exception
            ' Update failures carry their own prefix, 'clseaDepreciation.Update:', distinct from
            ' the insert messages.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal lngDepreciationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        ' Builds the SET list from the parameters themselves: each parameter name, minus its
        ' leading @, is taken as a column name. SqlParameter("@DepreciationPeriod", 36), for
        ' example, produces '[DepreciationPeriod] = @DepreciationPeriod', so only the named
        ' columns change.
        Dim strSQL As String
        Dim slstFields As New List(Of String)

        Try

            ' Every parameter is checked before any SQL runs, so a bad name stops the update
            ' without touching the database.
            For Each spParam As SqlParameter In aspParams
                ' Names need the @ because the same text serves both as the placeholder and, once
                ' trimmed, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' This exception is thrown inside the Try, so the caller receives it wrapped a
                    ' second time under the Update prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' TrimStart removes leading @ characters only. The column name is put in brackets,
                ' while the placeholder keeps the original name.
                slstFields.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)

            Next spParam

            ' With an empty ParamArray the SET list is empty and the text becomes 'UPDATE
            ' [eaDepreciation] SET  WHERE ...'. The server rejects that text, and the error
            ' reaches the caller as an ApplicationException.
            strSQL = "UPDATE [eaDepreciation] SET " + String.Join(", ", slstFields.ToArray) + " WHERE [DepreciationID] = @DepreciationID"

            ' Each call gets its own connection, so separate partial updates are not grouped into
            ' one transaction.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound from lngDepreciationID as BigInt. The caller's parameters
                    ' keep whatever types and values they were created with.
                    scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                    ' AddRange attaches the caller's SqlParameter objects to this command's
                    ' collection. The same instances cannot be added to another command afterward,
                    ' so create new ones for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    ' A key that matches no row updates nothing, and no error is raised.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closes the connection before Dispose runs.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown as they are.
            Throw

        Catch ex As Exception
            ' Both the name check above and any server error arrive here and are wrapped with the
            ' Update prefix.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Full-row update on the caller's open connection. It behaves like the self-connecting
        ' full update, except that the connection's lifetime and any surrounding transaction are
        ' the caller's concern.
        Try
            ' This SET list must stay in step with the insert column list. Both are edited
            ' together when a column is added.
            Dim strSQL As String = "UPDATE [eaDepreciation] SET " & _
                            "[DepreciationPurchaseOrder] = @DepreciationPurchaseOrder, " & _
                            "[DepreciationBeginDate] = @DepreciationBeginDate, " & _
                            "[DepreciationPurchaseDate] = @DepreciationPurchaseDate, " & _
                            "[DepreciationLastDepreciationDate] = @DepreciationLastDepreciationDate, " & _
                            "[DepreciationPurchaseCost] = @DepreciationPurchaseCost, " & _
                            "[DepreciationSalvageValue] = @DepreciationSalvageValue, " & _
                            "[AssetID] = @AssetID, " & _
                            "[DepreciationPeriod] = @DepreciationPeriod, " & _
                            "[DepreciationCurrentValue] = @DepreciationCurrentValue " & _
                            "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is passed, so this overload fits connections that have no pending
            ' local transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound by name, and the position of this parameter in the collection
                ' is irrelevant.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' Nothing again maps to DBNull, writing NULL over any stored begin date.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' A Nothing last depreciation date likewise erases the stored date.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                ' The AssetID passed here replaces the stored one.
                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' Runs on the caller's connection, which stays open afterward.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are passed on.
            Throw

        Catch ex As Exception
            ' The wrapped error leaves the connection as the caller opened it.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        ' Partial update on the caller's connection. Update(cn, 7, New
        ' SqlParameter("@DepreciationCurrentValue", 900D)), for example, yields 'UPDATE
        ' [eaDepreciation] SET [DepreciationCurrentValue] = @DepreciationCurrentValue WHERE
        ' [DepreciationID] = @DepreciationID'.
        Dim strSQL As String
        Dim slstFields As New List(Of String)

        Try

            ' Checks the names before building any text.
            For Each spParam As SqlParameter In aspParams
                ' Only the first character is tested; '@' must lead the name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Two parameters, @AssetID and @DepreciationPeriod, give two entries that are
                ' joined below as '[AssetID] = @AssetID, [DepreciationPeriod] =
                ' @DepreciationPeriod'.
                slstFields.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)

            Next spParam

            ' An empty parameter list produces a SET with nothing after it, which the server
            ' refuses.
            strSQL = "UPDATE [eaDepreciation] SET " + String.Join(", ", slstFields.ToArray) + " WHERE [DepreciationID] = @DepreciationID"

            ' No transaction is attached, so the connection must not have one pending.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key comes from the method argument and is typed as BigInt.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                ' The caller's parameter objects now belong to this command and cannot be reused
                ' in another one.
                scCommand.Parameters.AddRange(aspParams)
                ' The affected-row count is not returned, so callers cannot tell whether the key
                ' existed.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged.
            Throw

        Catch ex As Exception
            ' Any failure is wrapped; the caller's connection stays open.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long, ByVal strDepreciationPurchaseOrder As String, ByVal dtDepreciationBeginDate As Date?, ByVal dtDepreciationPurchaseDate As Date, ByVal dtDepreciationLastDepreciationDate As Date?, ByVal decDepreciationPurchaseCost As Decimal, ByVal decDepreciationSalvageValue As Decimal, ByVal lngAssetID As Long, ByVal intDepreciationPeriod As Integer, ByVal decDepreciationCurrentValue As Decimal)
        ' Full-row update enlisted in the caller's transaction. A rollback restores every column
        ' this call overwrote.
        Try
            ' Same SET list as the other full updates; all nine non-key columns are rewritten.
            Dim strSQL As String = "UPDATE [eaDepreciation] SET " & _
                            "[DepreciationPurchaseOrder] = @DepreciationPurchaseOrder, " & _
                            "[DepreciationBeginDate] = @DepreciationBeginDate, " & _
                            "[DepreciationPurchaseDate] = @DepreciationPurchaseDate, " & _
                            "[DepreciationLastDepreciationDate] = @DepreciationLastDepreciationDate, " & _
                            "[DepreciationPurchaseCost] = @DepreciationPurchaseCost, " & _
                            "[DepreciationSalvageValue] = @DepreciationSalvageValue, " & _
                            "[AssetID] = @AssetID, " & _
                            "[DepreciationPeriod] = @DepreciationPeriod, " & _
                            "[DepreciationCurrentValue] = @DepreciationCurrentValue " & _
                            "WHERE [DepreciationID] = @DepreciationID"
            ' The transaction must belong to scConnection; SqlClient checks this when the command
            ' runs.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is sent as BigInt.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                ' The purchase order must be a non-Nothing string.
                scCommand.Parameters.Add("@DepreciationPurchaseOrder", SqlDbType.NVarChar).Value = strDepreciationPurchaseOrder

                ' Nothing writes NULL to the begin date within the transaction.
                If dtDepreciationBeginDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationBeginDate", SqlDbType.DateTime).Value = dtDepreciationBeginDate
                End If

                scCommand.Parameters.Add("@DepreciationPurchaseDate", SqlDbType.DateTime).Value = dtDepreciationPurchaseDate

                ' Nothing writes NULL to the last depreciation date as well.
                If dtDepreciationLastDepreciationDate Is Nothing Then
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@DepreciationLastDepreciationDate", SqlDbType.DateTime).Value = dtDepreciationLastDepreciationDate
                End If

                ' Cost, salvage value and current value are written as Money.
                scCommand.Parameters.Add("@DepreciationPurchaseCost", SqlDbType.Money).Value = decDepreciationPurchaseCost

                scCommand.Parameters.Add("@DepreciationSalvageValue", SqlDbType.Money).Value = decDepreciationSalvageValue

                scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt).Value = lngAssetID

                scCommand.Parameters.Add("@DepreciationPeriod", SqlDbType.Int).Value = intDepreciationPeriod

                scCommand.Parameters.Add("@DepreciationCurrentValue", SqlDbType.Money).Value = decDepreciationCurrentValue

                ' Until the caller commits, other sessions may be blocked from reading the updated
                ' row, depending on their isolation level.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' The transaction is not rolled back here; the caller decides.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long, ByVal ParamArray aspParams() As SqlParameter)
        ' Partial update inside the caller's transaction. Only the columns named by aspParams
        ' change, and the change commits or rolls back with the rest of the caller's work.
        Dim strSQL As String
        Dim slstFields As New List(Of String)

        Try

            ' Every name is validated before any text is built.
            For Each spParam As SqlParameter In aspParams
                ' A missing @ stops the loop at the first bad parameter.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' TrimStart strips the leading @ to form the bracketed column name.
                slstFields.Add("[" + spParam.ParameterName.TrimStart("@"c) + "] = " + spParam.ParameterName)

            Next spParam

            ' Entries are joined with ', ', and the key condition is fixed to DepreciationID.
            strSQL = "UPDATE [eaDepreciation] SET " + String.Join(", ", slstFields.ToArray) + " WHERE [DepreciationID] = @DepreciationID"

            ' Carries the transaction so that SqlClient accepts the command on a connection with a
            ' pending transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is always bound from lngDepreciationID.
                scCommand.Parameters.Add("@DepreciationID", SqlDbType.BigInt).Value = lngDepreciationID
                ' The caller's parameters are attached to this command and cannot be reused in
                ' another one.
                scCommand.Parameters.AddRange(aspParams)
                ' The count of updated rows is discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are passed on.
            Throw

        Catch ex As Exception
            ' The wrapped error leaves the transaction open for the caller to handle.
            Throw New ApplicationException("clseaDepreciation.Update: Error updating record in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow() As DataRow
        ' Starts as Nothing, which is what the caller gets back when the table is empty.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' There is no WHERE and no ORDER BY, so the whole table is fetched and the server
            ' decides which row comes first.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Opens a private connection; the data is read before the connection closes.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtDepreciation As New DataTable("eaDepreciation")
                            ' Fill loads every row into memory before the first row is picked.
                            sdaAdapter.Fill(dtDepreciation)
                            ' An empty table leaves drwDepreciation as Nothing.
                            If dtDepreciation.Rows.Count > 0 Then
                                ' The returned DataRow still belongs to dtDepreciation, so it
                                ' cannot be added to another table's Rows directly; ImportRow is
                                ' needed for that.
                                drwDepreciation = dtDepreciation.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closes the connection before Dispose runs.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' The wrapped message names GetDataRow.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' The return happens after the Try, so on failure the method throws instead of returning
        ' Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Returns the first row that matches every given column value, or Nothing when no row
        ' matches.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' Base query without a WHERE clause; conditions are added below only when parameters
            ' are present.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Each parameter contributes one equality condition.
            For Each spParam In aspParams
                ' The name must begin with @, since it doubles as the placeholder.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Trim, unlike the TrimStart in Update, removes @ from both ends of the name.
                ' '@AssetID' becomes '[AssetID] = @AssetID'.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' Conditions are ANDed. @AssetID = 5 and @DepreciationPeriod = 12 give 'WHERE
            ' [AssetID] = @AssetID AND [DepreciationPeriod] = @DepreciationPeriod'. With no
            ' parameters the WHERE is left out and the first row of the whole table comes back.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' A private connection for this call.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter objects are attached here and cannot be added to
                    ' another command afterward.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtDepreciation As New DataTable("eaDepreciation")
                            ' All matching rows are loaded, then only the first is kept.
                            sdaAdapter.Fill(dtDepreciation)
                            ' No match leaves the result as Nothing.
                            If dtDepreciation.Rows.Count > 0 Then
                                ' Without an ORDER BY, which matching row comes first is the
                                ' server's choice.
                                drwDepreciation = dtDepreciation.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closes the connection ahead of Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' A missing @ and any server error are both wrapped here.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing; on an error the method has already thrown.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Like the filtered GetDataRow, but string values are matched with LIKE, so callers can
        ' pass patterns with % and _.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' The full column list with no WHERE; filters are appended below.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds one condition per parameter.
            For Each spParam In aspParams
                ' Rejects names without a leading @ before any SQL runs.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Only values whose runtime type is String use LIKE; numbers, dates and booleans
                ' keep '='. @DepreciationPurchaseOrder set to 'PO-1%', for example, matches every
                ' purchase order starting with PO-1, and without wildcards the LIKE acts much like
                ' equality.
                If TypeOf spParam.Value Is String Then
                    ' Trim strips the @ to form the column name, and the placeholder keeps it.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Non-string values are compared for equality.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' With no parameters there is no WHERE, and the first row of the table is returned.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection for the read.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameter objects now belong to this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtDepreciation As New DataTable("eaDepreciation")
                            ' Fills all matching rows.
                            sdaAdapter.Fill(dtDepreciation)
                            ' Zero matches return Nothing.
                            If dtDepreciation.Rows.Count > 0 Then
                                ' The first row in server order is kept.
                                drwDepreciation = dtDepreciation.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closes the connection before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' The message prefix reads GetDataRow, not GetDataRowLike.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' The row or Nothing is handed back after the Try.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal lngDepreciationID As Long) As DataRow
        ' Fetches the row with this DepreciationID, or Nothing when no row has it.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' A single parameterised condition on DepreciationID.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' A private connection, closed before the method returns.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers BigInt from the Long argument, the same type the insert
                    ' overloads use for the key.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtDepreciation As New DataTable("eaDepreciation")
                            ' Loads the matching rows.
                            sdaAdapter.Fill(dtDepreciation)
                            ' If no row has this key, Nothing is returned, so callers must check
                            ' before reading fields.
                            If dtDepreciation.Rows.Count > 0 Then
                                ' Takes the first matching row.
                                drwDepreciation = dtDepreciation.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                ' Closes the connection before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' The row is returned after the connection is gone, because the DataTable holds its own
        ' copy of the values.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable() As DataTable
        ' Returns every row of the table. An empty table comes back as a DataTable with the ten
        ' columns and no rows, not as Nothing.
        Try
            ' No filter or sort; the row order is the server's choice.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Opens and closes its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Only the adapter is disposed by the Using block, so the table survives
                        ' and is returned to the caller.
                        GetDataTable = New DataTable("eaDepreciation")
                        ' Fill creates the columns from the result set and adds the rows.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                ' Closes the connection before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Errors are wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY specifications.
    ''' </param>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' Returns every row sorted by the caller's specification.
        Try
            ' The caller's text is replaced by the clause that OrderByClause rebuilds, so 'assetid
            ' desc' becomes '[AssetID] DESC'. Anything that is not a known column with an optional
            ' ASC or DESC throws, and the error is wrapped again here.
            strOrderBy = OrderByClause(strOrderBy)
            ' Only the rebuilt text is concatenated into the SQL; the raw caller string does not
            ' reach the statement.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' A private connection for this read.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table is named eaDepreciation, matching the other readers.
                        GetDataTableSort = New DataTable("eaDepreciation")
                        ' Rows arrive in the requested order.
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                ' Closes the connection before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Even an ORDER BY validation error ends up under the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Returns all rows matching every given column value, as a DataTable.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query; a WHERE is added only if parameters were passed.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' One equality condition per parameter.
            For Each spParam In aspParams
                ' Names must start with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' A parameter whose value is DBNull yields '[Col] = @Col', which under the default
                ' ANSI_NULLS setting matches no row.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters means no WHERE, and the whole table is returned.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters become part of this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' An empty match still returns a table with columns and no rows.
                        GetDataTable = New DataTable("eaDepreciation")
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Failures are wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered read with a validated sort.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' The sort text is validated before anything else, so a bad ORDER BY fails before the
            ' parameter names are checked.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query for the filter to extend.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the equality conditions.
            For Each spParam In aspParams
                ' A missing @ throws before any database work.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' '@AssetID' gives '[AssetID] = @AssetID'.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' Conditions are ANDed when there are any.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' ORDER BY is appended after the optional WHERE, giving for example '... WHERE
            ' [AssetID] = @AssetID ORDER BY [DepreciationPurchaseDate] ASC'.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' A private connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The parameter objects are attached to this command.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The result table is named eaDepreciation.
                        GetDataTableSort = New DataTable("eaDepreciation")
                        ' Rows are loaded in sorted order.
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered read in which string values use LIKE patterns and other types use equality.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query without conditions.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' One condition per parameter.
            For Each spParam In aspParams
                ' Requires the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' The choice depends on the value's runtime type: a String gives LIKE, anything
                ' else gives '='.
                If TypeOf spParam.Value Is String Then
                    ' @DepreciationPurchaseOrder = '%A' finds purchase orders ending in A.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Numbers and dates are compared exactly.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' Conditions are joined with AND.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the caller's parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table keeps the name eaDepreciation.
                        GetDataTableLike = New DataTable("eaDepreciation")
                        ' Fills every matching row.
                        sdaAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Error text uses the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Like GetDataTableLike, with a validated ORDER BY appended.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' An invalid sort specification throws here, before any parameter is examined.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Checks the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values switch the comparison to LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The pattern is sent as a parameter value, so % and _ in it act as wildcards.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types use equality.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' Conditions are ANDed when present.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' The sort comes after any WHERE.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the caller's parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The result table is named eaDepreciation.
                        GetDataTableLikeSort = New DataTable("eaDepreciation")
                        ' Rows are loaded in sorted order.
                        sdaAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                ' Closes the connection.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal lngDepreciationID As Long) As DataTable
        ' Returns the rows with this DepreciationID as a DataTable; it holds no rows when the key
        ' is absent.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The Long key is inferred as BigInt.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The table is created here and outlives the adapter.
                        GetDataTable = New DataTable("eaDepreciation")
                        ' Fill adds columns even when no row matches.
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Errors are wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngDepreciationID As Long) As DataTable
        ' Key lookup with a sort; the ordering applies among the rows that share this
        ' DepreciationID.
        Try
            ' Validates the sort text first.
            strOrderBy = OrderByClause(strOrderBy)
            ' The WHERE comes before ORDER BY, with a space separating them in the literal.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID " & _
                                "ORDER BY " + strOrderBy
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Result table named eaDepreciation.
                        GetDataTableSort = New DataTable("eaDepreciation")
                        ' Loads the matching rows.
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet() As DataSet
        ' Returns the whole table inside a new DataSet.
        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' A new DataSet per call; nothing is shared between callers.
                        GetDataSet = New DataSet()
                        ' Fill with a table name puts the rows in a DataTable named
                        ' eaDepreciation, which callers reach as Tables("eaDepreciation") or
                        ' Tables(0).
                        sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Errors are wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        ' Sorted read of the whole table, returned in a DataSet.
        Try
            ' The sort text is rebuilt or rejected before the query is composed.
            strOrderBy = OrderByClause(strOrderBy)
            ' The validated clause is appended after the FROM.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSetSort = New DataSet()
                        ' The table inside is named eaDepreciation.
                        sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered read returning a DataSet; every condition is an equality.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Each parameter adds one condition.
            For Each spParam In aspParams
                ' Rejects names without @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' '@DepreciationPeriod' gives '[DepreciationPeriod] = @DepreciationPeriod'.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters means the full table.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The caller's parameters are attached.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSet = New DataSet()
                        ' A table named eaDepreciation is created even with zero rows.
                        sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered and sorted read returning a DataSet.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Sort validation happens first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Checks the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Each entry is an equality condition.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' ORDER BY follows any WHERE.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSetSort = New DataSet()
                        ' The rows land in the eaDepreciation table in sorted order.
                        sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' DataSet form of the LIKE filter.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' One condition per parameter.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values use LIKE, so the caller controls wildcards.
                If TypeOf spParam.Value Is String Then
                    ' 'PO%' matches every purchase order starting with PO.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Non-strings use '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSetLike = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetDataSetLike, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' DataSet form of the sorted LIKE filter.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Sort validation first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Checks the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values give LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value are honoured by the server.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types give '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSetLikeSort = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup returned in a DataSet whose table is empty when the key is absent.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSet = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup with a sort among the rows sharing the key, returned in a DataSet.
        Try
            ' The sort text is validated before use.
            strOrderBy = OrderByClause(strOrderBy)
            ' WHERE on the key, then the rebuilt ORDER BY.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID " & _
                                "ORDER BY " + strOrderBy
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetDataSetSort = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped under the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table "eaDepreciation".
    ''' </summary>
    ''' <param name="lngDepreciationID">
    ''' Primary Key field.
    ''' </param>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal lngDepreciationID As Long) As DataSet
        ' Same query as GetDataSet by key, under another name. The DataSet's eaDepreciation table
        ' has zero rows when the key is absent.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is bound as BigInt.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet per call.
                        GetRecord = New DataSet()
                        ' Rows go to a table named eaDepreciation.
                        sdaAdapter.Fill(GetRecord, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Multi-row equality filter returned in a DataSet, equivalent to GetDataSet with
        ' parameters.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' One condition per parameter.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' The column name is the parameter name with @ trimmed.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns every row.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetRecord = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetRecord, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE-capable filter returned in a DataSet.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Checks the @ prefix.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' The runtime type decides the operator: String gives LIKE.
                If TypeOf spParam.Value Is String Then
                    ' '%' and '_' in the value act as wildcards.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types give '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Opens its own connection.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' Attaches the parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Fresh DataSet.
                        GetRecordLike = New DataSet()
                        ' Table named eaDepreciation.
                        sdaAdapter.Fill(GetRecordLike, "eaDepreciation")
                    End Using
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' First row of the table, read over the caller's connection.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' No WHERE or ORDER BY.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' No transaction; the connection must not have one pending.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' SqlDataAdapter.Fill opens a closed connection itself and closes it again, but
                ' leaves an open one open, so this works either way.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads every row.
                        sdaAdapter.Fill(dtDepreciation)
                        ' An empty table gives Nothing.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' Keeps the first row in server order.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' The caller's connection is left in its prior state.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Equality-filtered first row, read over the caller's connection.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds one condition per parameter.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try and wrapped below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' '@AssetID' gives '[AssetID] = @AssetID'.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' With no parameters, the first row of the whole table comes back.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters become part of this command.
                scCommand.Parameters.AddRange(aspParams)

                ' Fill opens the connection if it is closed and closes it afterward.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads all matching rows.
                        sdaAdapter.Fill(dtDepreciation)
                        ' No match returns Nothing.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' Only the first match is kept.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' First row matching LIKE or equality conditions, read over the caller's connection.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values are compared with LIKE.
                If TypeOf spParam.Value Is String Then
                    ' '%' at either end allows partial matches.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Non-string values use '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' No parameters returns the table's first row.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                ' Fill manages a closed connection by itself.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads the matches.
                        sdaAdapter.Fill(dtDepreciation)
                        ' Nothing when none match.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' First match in server order.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' The message prefix reads GetDataRow.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataRow
        ' Key lookup over the caller's connection; returns Nothing when the key is absent.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt is inferred from Long.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                ' Fill opens and closes the connection when it starts out closed.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads the row.
                        sdaAdapter.Fill(dtDepreciation)
                        ' Absent key gives Nothing.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' Keeps the first row.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        ' Whole table over the caller's connection.
        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' No transaction; the connection must have none pending.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The adapter leaves an open connection open and opens and closes a closed one
                ' itself.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created here and returned after the adapter is disposed.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the columns and rows.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY specifications.
    ''' </param>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        ' Sorted whole table over the caller's connection.
        Try
            ' Validates and rebuilds the sort text.
            strOrderBy = OrderByClause(strOrderBy)
            ' Appends only the rebuilt clause.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Equality-filtered DataTable over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Rejected names are wrapped below.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Trim removes the @ to form the column name.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns the full table.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The parameters are attached to this command.
                scCommand.Parameters.AddRange(aspParams)

                ' Fill handles a closed connection on its own.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is returned to the caller.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the matches.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered and sorted DataTable over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' The sort is validated before the filter is built.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality on each named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' The sort follows any WHERE.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' LIKE-capable filter over the caller's connection, returned as a DataTable.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The pattern travels as a parameter value, not as SQL text.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableLike = New DataTable("eaDepreciation")
                    ' Fills the matches.
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Sorted LIKE filter over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Sort validation comes first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' '_' in the value matches exactly one character.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableLikeSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataTable
        ' Key lookup over the caller's connection, returned as a DataTable.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' BigInt is inferred from Long.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is returned even when it holds no rows.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the matching rows.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataTable
        ' Key lookup with a sort, over the caller's connection.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' Key condition, then ORDER BY.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID " & _
                                "ORDER BY " + strOrderBy
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Fills the rows.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' Whole table in a DataSet, over the caller's connection.
        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Fill opens and closes a closed connection itself.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        ' Sorted whole table in a DataSet, over the caller's connection.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' Appends the rebuilt clause.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetSort = New DataSet()
                    ' Table named eaDepreciation, rows sorted.
                    sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Equality filter in a DataSet, over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered and sorted DataSet over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetSort = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE-capable DataSet filter over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Pattern characters in the value are interpreted by the server.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetLike = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetLike, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Sorted LIKE-capable DataSet over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' A value without wildcards matches like equality.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetLikeSort = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup in a DataSet over the caller's connection.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation, empty if the key is absent.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup with a sort, in a DataSet, over the caller's connection.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' The space before ORDER BY sits at the start of the next literal.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID" & _
                                " ORDER BY " + strOrderBy
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetSort = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets a single record from table "eaDepreciation".
    ''' </summary>
    ''' <param name="lngDepreciationID">
    ''' Primary Key field.
    ''' </param>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup under the GetRecord name, over the caller's connection.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecord = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecord, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Equality filter under the GetRecord name, over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns every row.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecord = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecord, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE-capable GetRecord over the caller's connection.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The caller supplies any wildcards.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' No transaction is attached.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecordLike = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecordLike, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        ' First row of the table, read inside the caller's transaction, so rows the transaction
        ' inserted or changed are visible before the commit.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Carrying the transaction lets SqlClient run this command while a transaction is
            ' pending on the connection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The adapter uses the command together with its transaction.
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads every row.
                        sdaAdapter.Fill(dtDepreciation)
                        ' An empty table gives Nothing.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' First row in server order.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' The transaction is left for the caller to handle.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Equality-filtered first row, read inside the caller's transaction.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Wrapped below, leaving the transaction untouched.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Trim removes the @ for the column name.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns the table's first row.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the caller's transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads the matches.
                        sdaAdapter.Fill(dtDepreciation)
                        ' Nothing when none match.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' Keeps the first match.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' LIKE-capable first-row lookup inside the caller's transaction.
        Dim drwDepreciation As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim slstFields As New List(Of String)

            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value widen the match.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads the matches.
                        sdaAdapter.Fill(dtDepreciation)
                        ' Nothing when none match.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' First match in server order.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataRow from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long) As DataRow
        ' Key lookup inside the caller's transaction. It sees a row that the same transaction has
        ' just inserted.
        Dim drwDepreciation As DataRow = Nothing

        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using dtDepreciation As New DataTable("eaDepreciation")
                        ' Loads the row.
                        sdaAdapter.Fill(dtDepreciation)
                        ' An absent key gives Nothing.
                        If dtDepreciation.Rows.Count > 0 Then
                            ' Keeps the first row.
                            drwDepreciation = dtDepreciation.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataRow prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataRow: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns the row or Nothing.
        Return drwDepreciation

    End Function


    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Whole table read inside the caller's transaction.
        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is created here and returned.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the columns and rows.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY specifications.
    ''' </param>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Sorted whole table inside the caller's transaction.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' Appends the rebuilt clause.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Equality-filtered DataTable inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns the full table.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the matches.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered and sorted DataTable inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' LIKE-capable DataTable filter inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The value is a pattern, so '%' matches any run of characters.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableLike = New DataTable("eaDepreciation")
                    ' Fills the matches.
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Sorted LIKE-capable DataTable inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The pattern travels as a parameter value.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableLikeSort = New DataTable("eaDepreciation")
                    ' Rows arrive sorted.
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long) As DataTable
        ' Key lookup as a DataTable inside the caller's transaction.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' The table is returned even when it holds no rows.
                    GetDataTable = New DataTable("eaDepreciation")
                    ' Fills the rows.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a sorted DataTable from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataTable.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long) As DataTable
        ' Key lookup with a sort, inside the caller's transaction.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' The leading space in the next literal separates the WHERE from ORDER BY.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID" & _
                                " ORDER BY " + strOrderBy
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Result table named eaDepreciation.
                    GetDataTableSort = New DataTable("eaDepreciation")
                    ' Fills the rows.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataTable prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataTable: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Whole table in a DataSet, inside the caller's transaction.
        Try
            ' No filter or sort.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Sorted whole table in a DataSet, inside the caller's transaction.
        Try
            ' Validates the sort.
            strOrderBy = OrderByClause(strOrderBy)
            ' Appends the rebuilt clause.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "ORDER BY " + strOrderBy
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetSort = New DataSet()
                    ' Table named eaDepreciation, rows sorted.
                    sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Equality-filtered DataSet inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered and sorted DataSet inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetSort = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE-capable DataSet filter inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards in the value are honoured.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetLike = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetLike, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a sorted filtered DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Sorted LIKE-capable DataSet inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Validates the sort first.
            strOrderBy = OrderByClause(strOrderBy)
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The caller supplies the pattern.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Appends the sort.
            strSQL = strSQL + " ORDER BY " + strOrderBy

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSetLikeSort = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetDataSetLikeSort, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns a DataSet from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup in a DataSet, inside the caller's transaction.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetDataSet = New DataSet()
                    ' Table named eaDepreciation, empty if the key is absent.
                    sdaAdapter.Fill(GetDataSet, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetDataSet prefix.
            Throw New ApplicationException("clseaDepreciation.GetDataSet: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Gets a single record from table "eaDepreciation".
    ''' </summary>
    ''' <param name="lngDepreciationID">
    ''' Primary Key field.
    ''' </param>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long) As DataSet
        ' Key lookup under the GetRecord name, inside the caller's transaction.
        Try
            ' Key condition only.
            Dim strSQL As String = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecord = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecord, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Equality-filtered GetRecord inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Equality per named column.
                slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' No parameters returns every row.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecord = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecord, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Gets record(s) from table "eaDepreciation".
    ''' </summary>
    ''' <returns>
    ''' A filled DataSet.
    ''' </returns>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' LIKE-capable GetRecord inside the caller's transaction.
        Dim strSQL As String
        Dim spParam As SqlParameter
        Dim slstFields As New List(Of String)

        Try
            ' Base query.
            strSQL = "SELECT [DepreciationID], [DepreciationPurchaseOrder], [DepreciationBeginDate], [DepreciationPurchaseDate], [DepreciationLastDepreciationDate], [DepreciationPurchaseCost], [DepreciationSalvageValue], [AssetID], [DepreciationPeriod], [DepreciationCurrentValue] " & _
                                "FROM [eaDepreciation]"

            ' Builds the conditions.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' String values choose LIKE.
                If TypeOf spParam.Value Is String Then
                    ' The value acts as a pattern.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    ' Other types choose '='.
                    slstFields.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            ' ANDs the conditions.
            If slstFields.Count > 0 Then strSQL = strSQL + " WHERE " + Join(slstFields.ToArray, " AND ")

            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Attaches the parameters.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    ' Fresh DataSet.
                    GetRecordLike = New DataSet()
                    ' Table named eaDepreciation.
                    sdaAdapter.Fill(GetRecordLike, "eaDepreciation")
                End Using
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the GetRecord prefix.
            Throw New ApplicationException("clseaDepreciation.GetRecord: Error retrieving data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Deletes a record from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Delete(ByVal lngDepreciationID As Long)
        ' Removes the row with this key. When no row matches, nothing happens and no error is
        ' raised, because the affected count is discarded.
        Try
            ' The only condition is the key.
            Dim strSQL As String = "DELETE FROM [eaDepreciation] " & _
                                "WHERE [DepreciationID] = @DepreciationID"
            ' Opens its own connection, so the delete commits when the statement finishes.
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The key is inferred as BigInt from Long.
                    scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                    ' A foreign key that references this row would make the server refuse the
                    ' delete, and the refusal is wrapped below.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closes before Dispose.
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' Wrapped with the Delete prefix.
            Throw New ApplicationException("clseaDepreciation.Delete: Error deleting data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Deletes a record from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngDepreciationID As Long)
        ' Delete on the caller's connection. ExecuteNonQuery needs the connection open, unlike the
        ' Fill-based reads, which open a closed connection themselves.
        Try
            ' Key condition only.
            Dim strSQL As String = "DELETE FROM [eaDepreciation] " & _
                "WHERE [DepreciationID] = @DepreciationID"
            ' No transaction is attached, so the connection must have none pending.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                ' The deleted-row count is discarded.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the Delete prefix.
            Throw New ApplicationException("clseaDepreciation.Delete: Error deleting data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record from table "eaDepreciation".
    ''' </summary>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngDepreciationID As Long)
        ' Delete inside the caller's transaction; a rollback by the caller restores the row.
        Try
            ' Key condition only.
            Dim strSQL As String = "DELETE FROM [eaDepreciation] " & _
                "WHERE [DepreciationID] = @DepreciationID"
            ' Enlisted in the transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is bound as BigInt.
                scCommand.Parameters.AddWithValue("@DepreciationID", lngDepreciationID)
                ' No check that a row was actually removed.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' The transaction is left for the caller to handle.
            Throw New ApplicationException("clseaDepreciation.Delete: Error deleting data from table ""eaDepreciation"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Filters a DataTable to return a DataRow from
    ''' table "eaDepreciation".
    ''' </summary>
    ''' <param name="dtTable">
    ''' The table to be filtered.
    ''' </param>
    ''' <param name="aspParams">
    ''' Field name/value pairs for filtering.
    ''' </param>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Searches rows already held in dtTable with DataTable.Select; there is no database
        ' access. The SqlParameter objects only carry a column name, taken after the @, and a
        ' value.
        Dim drwFound As DataRow
        ' Each entry is a DataColumn filter expression such as 'AssetID = 5'; the entries are
        ' ANDed.
        Dim slstCriteria As New List(Of String)

        Try
            ' Builds one expression per parameter.
            For Each spParam As SqlParameter In aspParams
                ' The @ is still required even though it is stripped, which keeps the same
                ' parameter style as the SQL methods.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try and wrapped under the LookupDataRowFromTable prefix.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' The type tests run in this order, so a String '12' is matched as text and quoted
                ' as '12', not as a number.
                If TypeOf spParam.Value Is String Then
                    ' Single quotes are doubled so the value stays one string literal; 'PO'7'
                    ' becomes 'PO''7'.
                    slstCriteria.Add(spParam.ParameterName.Substring(1) + " = '" + CStr(spParam.Value).Replace("'", "''") + "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' CStr of a Boolean gives True or False, so the expression reads, for example,
                    ' DepreciationPeriod = 'True' when a Boolean is passed for that name.
                    slstCriteria.Add(spParam.ParameterName.Substring(1) + " = '" + CStr(CBool(spParam.Value)) + "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates are written between # marks using the invariant culture's general
                    ' pattern of month, day, year and time, so the text does not depend on the
                    ' machine's regional settings.
                    slstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) + " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' The invariant NumberFormat keeps '.' as the decimal separator, so 1234.5
                    ' gives 'DepreciationPurchaseCost = 1234.5' even where commas are usual.
                    slstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) + " = {0}", spParam.Value))
                Else
                    ' Any other type, including DBNull, ends the lookup with this error, so NULL
                    ' cannot be searched for here.
                    Throw New ApplicationException("Cannot select by data type '" + spParam.Value.GetType.ToString + "' on field [" + spParam.ParameterName.Substring(1) + "]")
                End If
            Next

            Dim drwFilter As DataRow()
            ' With no parameters the joined filter is empty, Select returns every row, and the
            ' first row of dtTable comes back.
            drwFilter = dtTable.Select(String.Join(" AND ", slstCriteria.ToArray))
            ' No match gives Nothing.
            If drwFilter Is Nothing OrElse drwFilter.Length = 0 Then
                drwFound = Nothing
            Else
                ' Only the first match is returned; any further matches are ignored.
                drwFound = drwFilter(0)
            End If

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts are rethrown.
            Throw

        Catch ex As Exception
            ' The original error, such as an unknown column in the expression, stays as
            ' InnerException.
            Throw New ApplicationException("clseaDepreciation.LookupDataRowFromTable: Error filtering data in table ""eaDepreciation"": " + ex.Message, ex)

        End Try

        ' Returns a row that still belongs to dtTable, so edits to it change the source table.
        Return drwFound

    End Function

    ''' <summary>
    ''' Filters a DataTable to return sub table from
    ''' table "eaDepreciation".
    ''' </summary>
    ''' <param name="dtTable">
    ''' The table to be filtered.
    ''' </param>
    ''' <param name="aspParams">
    ''' Field name/value pairs for filtering.
    ''' </param>
    ''' <exception cref="ApplicationException">
    ''' Program specific error.
    ''' </exception>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Builds a filtered copy of dtTable. Matching rows are imported into a clone, so the
        ' result is separate from dtTable and edits to it leave the source rows untouched.
        Dim slstCriteria As New List(Of String)
        ' Holds the current parameter while the filter is built.
        Dim spParam As SqlParameter

        ' The filter expressions are built exactly as in LookupDataRowFromTable, with the same
        ' type order and quoting.
        Try

            ' The result table is created with dtTable's columns and name, but no rows.
            LookupDataTableFromTable = dtTable.Clone()

            ' One expression per parameter.
            For Each spParam In aspParams
                ' Requires @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                End If

                ' Strings are quoted, with embedded quotes doubled.
                If TypeOf spParam.Value Is String Then
                    slstCriteria.Add(spParam.ParameterName.Substring(1) + " = '" + CStr(spParam.Value).Replace("'", "''") + "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' Booleans become 'True' or 'False'.
                    slstCriteria.Add(spParam.ParameterName.Substring(1) + " = '" + CStr(CBool(spParam.Value)) + "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Dates use # delimiters and invariant formatting.
                    slstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) + " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers use the invariant decimal point.
                    slstCriteria.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) + " = {0}", spParam.Value))
                Else
                    ' Other types, DBNull among them, abort the lookup.
                    Throw New ApplicationException("Cannot select by data type '" + spParam.Value.GetType.ToString + "' on field [" + spParam.ParameterName.Substring(1) + "]")
                End If
            Next

            Dim drwFilter As DataRow()
            Dim drwFound As DataRow

            ' An empty filter selects every row, making the result a full copy of dtTable.
            drwFilter = dtTable.Select(String.Join(" AND ", slstCriteria.ToArray))
            ' Select returns an empty array when nothing matches, so the result is then the empty
            ' clone.
            If drwFilter IsNot Nothing Then
                For Each drwFound In drwFilter
                    ' ImportRow copies the values and the row state, such as Added or Modified, so
                    ' a later DataAdapter.Update on the copy treats each row as its original was
                    ' marked.
                    LookupDataTableFromTable.ImportRow(drwFound)
                Next
            End If

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Wrapped with the LookupDataTableFromTable prefix; the partly filled clone is not
            ' returned.
            Throw New ApplicationException("clseaDepreciation.LookupDataTableFromTable: Error filtering data in table ""eaDepreciation"": " + ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Moves every depreciation row from one asset to another by rewriting AssetID; for example,
    ''' all rows with AssetID 12 get 40. The caller's connection must be open. With no Try block, a
    ''' SqlException reaches the caller unwrapped, and a connection with a pending transaction
    ''' cannot run this command, since no transaction is attached.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long, ByVal lngNewAssetID As Long)
        ' Unbracketed names and the WHERE(...) form are valid T-SQL. Zero matching rows is not an
        ' error.
        Dim strSQL As String = "UPDATE eaDepreciation SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"
        Using scCommand As New SqlCommand(strSQL, scConnection)
            ' Inferred as BigInt from Long.
            scCommand.Parameters.AddWithValue("@AssetID", lngAssetID)
            ' Parameters bind by name, so the order of these two lines does not matter.
            scCommand.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            ' The number of rows moved is not reported.
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the DepreciationPurchaseCost of the asset's depreciation row. With no matching row
    ''' the result is 0, because Decimal's default is zero.
    ''' </summary>
    Friend Shared Function GetCost(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long) As Decimal
        Dim strSQL As String
        ' Assigning Nothing to a Decimal gives 0.
        Dim decCost As Decimal = Nothing
        ' No ORDER BY, so if several rows share the AssetID their order is the server's choice.
        strSQL = "SELECT DepreciationPurchaseCost FROM eaDepreciation WHERE (AssetID = @AssetID)"

        ' Runs on the caller's open connection without a transaction and without a Try, so errors
        ' reach the caller unwrapped.
        Using scCommand As New SqlCommand(strSQL, scConnection)
        ' AddWithValue infers BigInt from the Long, and the trailing Value assignment sets the
        ' same value again.
        scCommand.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
        Using dr As SqlDataReader = scCommand.ExecuteReader

        ' Each row read overwrites decCost, so when several rows match, the last one read wins.
        While dr.Read
            ' CDec of a NULL column value (DBNull) raises InvalidCastException, which reaches the
            ' caller as is.
            decCost = CDec(dr.Item(0))
        End While

        ' Closing the reader frees the connection for the caller's next command; the Using block's
        ' Dispose would also close it.
        dr.Close()
        End Using
        End Using
        ' Returns 0 when no row matched, which looks the same as a stored cost of zero.
        Return decCost

    End Function

    ''' <summary>
    ''' Turns caller-supplied sort text into a clause built only from known column names and ASC or
    ''' DESC, so no caller text is copied into the SQL. For example, 'assetid desc,
    ''' [eaDepreciation].[DepreciationPeriod]' yields '[AssetID] DESC, [DepreciationPeriod] ASC'.
    ''' </summary>
    Private Shared Function OrderByClause(ByVal strOrderBy As String) As String
        ' Must list the same columns that the SELECT statements return; a column missing here
        ' cannot be sorted on, even if a SELECT includes it.
        Dim astrColumns() As String = {"DepreciationID", "DepreciationPurchaseOrder", "DepreciationBeginDate", "DepreciationPurchaseDate", "DepreciationLastDepreciationDate", "DepreciationPurchaseCost", "DepreciationSalvageValue", "AssetID", "DepreciationPeriod", "DepreciationCurrentValue"}
        ' Collects the rebuilt items in the order the caller gave them.
        Dim slstItems As New List(Of String)

        ' Nothing is treated as empty text. Splitting '' gives one empty item, which then fails
        ' the column check, so a Nothing or blank ORDER BY throws instead of producing an unsorted
        ' query.
        For Each strItem As String In If(strOrderBy, String.Empty).Split(","c)
            ' Any run of spaces, tabs or line breaks separates words, and empty pieces are
            ' dropped, so 'AssetID   DESC' and AssetID with a tab before DESC both give two parts.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' Everything up to the last dot is dropped, so a table or schema prefix is ignored;
            ' then surrounding brackets are removed. '[dbo].[eaDepreciation].[AssetID]' becomes
            ' 'AssetID'. With no dot, LastIndexOf returns -1 and Substring(0) keeps the whole
            ' word.
            Dim strColumn As String = If(astrParts.Length > 0, astrParts(0).Substring(astrParts(0).LastIndexOf("."c) + 1).Trim("["c, "]"c), String.Empty)
            ' The match ignores case, and the name returned is the spelling from astrColumns, so
            ' 'ASSETID' is written out as [AssetID].
            Dim strMatch As String = Array.Find(astrColumns, Function(strName) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
            ' The direction defaults to ASC when only a column is given, and it is upper-cased so
            ' that 'desc' is accepted.
            Dim strDirection As String = If(astrParts.Length = 2, astrParts(1).ToUpperInvariant(), "ASC")

            ' Rejects unknown columns, more than two words such as 'AssetID DESC NULLS', and any
            ' direction other than ASC or DESC. The empty item left by a trailing comma also fails
            ' here.
            If strMatch Is Nothing OrElse astrParts.Length > 2 OrElse (strDirection <> "ASC" AndAlso strDirection <> "DESC") Then
                ' The message quotes the caller's whole original text, and each calling method
                ' wraps it again in its own ApplicationException.
                Throw New ApplicationException("Invalid ORDER BY specification: " + strOrderBy)
            End If

            ' Each item is rebuilt from the matched name in brackets plus the normalized
            ' direction.
            slstItems.Add("[" + strMatch + "] " + strDirection)
        Next

        ' Items keep the caller's order: the first item sorts first, and later items break ties.
        Return String.Join(", ", slstItems.ToArray)
    End Function

End Class
