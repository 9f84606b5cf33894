' Writes single rows into the eaWarningTemp table, and every variant runs the same parameterised
' INSERT. The ten Shared variants differ in two ways. The first is connection handling: four open
' and dispose their own SqlConnection from gConnectionString, four run on a connection the caller
' owns, and two of those caller-connection variants also enlist the caller's SqlTransaction. The
' second is where values come from: typed arguments, with Nothing mapped to database NULL, or a
' DataRow whose column values are bound as stored. Keys are either generated here with
' Guid.NewGuid or supplied by the caller, and each failure other than ThreadAbortException is
' rethrown as an ApplicationException that wraps the original.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient


Partial Friend NotInheritable Class clseaWarningTemp

#Region "Install Methods"

    ''' <summary>
    ''' Generates the key itself and returns it, so the caller learns the new row's ID without a
    ''' second query. The Guid is returned only if ExecuteNonQuery completes without throwing; on
    ''' failure the caller gets the wrapped exception instead.
    ''' </summary>
    Friend Shared Function Insert(ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String) As Guid
        Try

            ' The column list and parameter names are repeated in each variant, so adding or
            ' renaming a column means editing every copy of this string and every matching
            ' parameter block.
            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Dim guidWarningTempID As Guid

            ' The key is created on the client before the round trip, so no OUTPUT clause or
            ' read-back of the inserted row is needed to know its ID.
            guidWarningTempID = Guid.NewGuid

            ' The Using block disposes the connection even when the insert throws, so a failed
            ' call still releases it.
            Using conNew As New SqlConnection(gConnectionString)
                conNew.Open()
                Using comNew As New SqlCommand(strSQL, conNew)

                    With comNew
                        ' The ID is always sent as a real value; only the five data columns below
                        ' get the NULL mapping.
                        .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                        ' A Nothing string must become DBNull.Value, because a SqlParameter whose
                        ' Value is Nothing counts as not supplied and the statement fails instead
                        ' of storing NULL. NVarChar is declared without a size, so the provider
                        ' sizes the parameter from the string's length.
                        If strWarningTempAssetNumber Is Nothing Then
                            .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                        End If
                        ' A Nullable(Of Integer) without a value boxes to Nothing, so it needs the
                        ' same DBNull substitution. With a value such as 42, the boxed Integer 42
                        ' is sent.
                        If intWarningTempInventoryID Is Nothing Then
                            .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                        End If
                        If intWarningTempLocationID Is Nothing Then
                            .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                        End If
                        ' SQL DateTime covers a narrower range than .NET Date, and it rounds to
                        ' its own precision. A value such as Date.MinValue fails at
                        ' ExecuteNonQuery and reaches the caller as the wrapped
                        ' ApplicationException.
                        If dtWarningTempDate Is Nothing Then
                            .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                        End If
                        If strWarningTempMachine Is Nothing Then
                            .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                        End If
                        ' The affected-row count that ExecuteNonQuery returns is ignored; the only
                        ' sign of success is that no exception was thrown.
                        .ExecuteNonQuery()
                    End With

                End Using
                ' Close runs only on the success path; if anything above throws, the outer Using
                ' still disposes the connection, which closes it.
                conNew.Close()
            End Using

            Return guidWarningTempID

        Catch x As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so it is not disguised as an
            ' ApplicationException, and callers still see its real type.
            Throw

        Catch ex As Exception
            ' Any other failure, whether it comes from the connection, the SQL or a conversion,
            ' becomes an ApplicationException. Its message carries the method and table name plus
            ' the original message, and its InnerException keeps the original exception.
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same statement as the generating overload, but the caller supplies the key and
    ''' nothing is returned. If the table enforces uniqueness on WarningTempID, reusing a Guid makes
    ''' ExecuteNonQuery throw, and the error arrives wrapped.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Using conNew As New SqlConnection(gConnectionString)
                conNew.Open()
                Using comNew As New SqlCommand(strSQL, conNew)

                    With comNew
                        ' Guid is a structure, so there is no Nothing case to map; whatever value
                        ' the caller passes is stored.
                        .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                        If strWarningTempAssetNumber Is Nothing Then
                            .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                        End If
                        If intWarningTempInventoryID Is Nothing Then
                            .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                        End If
                        If intWarningTempLocationID Is Nothing Then
                            .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                        End If
                        If dtWarningTempDate Is Nothing Then
                            .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                        End If
                        If strWarningTempMachine Is Nothing Then
                            .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                        Else
                            .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                        End If
                        .ExecuteNonQuery()
                    End With

                End Using
                conNew.Close()
            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads its values from a DataRow, which must have columns named WarningTempAssetNumber,
    ''' WarningTempInventoryID, WarningTempLocationID, WarningTempDate, WarningTempMachine and
    ''' WarningTempID. A missing column makes the indexer throw ArgumentException, which is reported
    ''' as the wrapped ApplicationException.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal drRow As DataRow)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Dim guidWarningTempID As Guid

            ' Whatever the row already holds in WarningTempID is ignored; this fresh Guid replaces
            ' it once the insert succeeds.
            guidWarningTempID = Guid.NewGuid

            Using conNew As New SqlConnection(gConnectionString)
                conNew.Open()
                Using comNew As New SqlCommand(strSQL, conNew)

                    With comNew
                        .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                        ' Row values are bound as they are, with no Nothing check. A DataRow
                        ' stores missing values as DBNull.Value, which the parameter sends as
                        ' NULL. A value of the wrong kind, such as non-numeric text in an Int
                        ' column, fails at ExecuteNonQuery when the provider converts it.
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                        .ExecuteNonQuery()
                        ' The key is written back only after ExecuteNonQuery succeeds, so on
                        ' failure the row keeps its previous WarningTempID. The assignment changes
                        ' the row's state: an Unchanged row becomes Modified and an Added row
                        ' stays Added. If the column cannot hold a Guid, this line throws after
                        ' the row is already in the table, and the caller still receives an
                        ' ApplicationException.
                        drRow("WarningTempID") = guidWarningTempID
                    End With

                End Using
                conNew.Close()
            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.InsertAutoKeys: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Unlike InsertAutoKeys, this takes the key from the row's WarningTempID column as well, so
    ''' the row is stored exactly as given and is never modified. A DBNull key sends NULL for the
    ''' ID, and the outcome then depends on how the table defines that column.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal drRow As DataRow)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Using conNew As New SqlConnection(gConnectionString)
                conNew.Open()
                Using comNew As New SqlCommand(strSQL, conNew)

                    With comNew
                        .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                        .ExecuteNonQuery()
                    End With

                End Using
                conNew.Close()
            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a connection the caller owns, which is neither opened nor closed here. It must
    ''' already be open, or ExecuteNonQuery throws InvalidOperationException. Since no transaction
    ''' is attached, it also throws if the connection has a pending local transaction; use the
    ''' overload that takes a SqlTransaction in that case.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String) As Guid
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Dim guidWarningTempID As Guid

            guidWarningTempID = Guid.NewGuid

            ' Only the command is disposed, so the connection stays open and several inserts can
            ' share it in turn.
            Using comNew As New SqlCommand(strSQL, scConnection)

                With comNew
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    If strWarningTempAssetNumber Is Nothing Then
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                    End If
                    If intWarningTempInventoryID Is Nothing Then
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                    End If
                    If intWarningTempLocationID Is Nothing Then
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                    End If
                    If dtWarningTempDate Is Nothing Then
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                    End If
                    If strWarningTempMachine Is Nothing Then
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                    End If
                    .ExecuteNonQuery()
                End With

            End Using

            Return guidWarningTempID

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The caller-keyed counterpart on a caller's connection. The connection must be open and must
    ''' have no pending local transaction, and the supplied Guid is sent unchanged.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Using comNew As New SqlCommand(strSQL, scConnection)

                With comNew
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    If strWarningTempAssetNumber Is Nothing Then
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                    End If
                    If intWarningTempInventoryID Is Nothing Then
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                    End If
                    If intWarningTempLocationID Is Nothing Then
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                    End If
                    If dtWarningTempDate Is Nothing Then
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                    End If
                    If strWarningTempMachine Is Nothing Then
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                    End If
                    .ExecuteNonQuery()
                End With

            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The row-driven, key-generating variant on the caller's connection. It behaves like the
    ''' self-connecting InsertAutoKeys, including writing the new key into the row after a
    ''' successful insert.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Dim guidWarningTempID As Guid

            guidWarningTempID = Guid.NewGuid

            Using comNew As New SqlCommand(strSQL, scConnection)

                With comNew
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                    .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                    .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                    .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                    .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                    .ExecuteNonQuery()
                    ' As in the self-connecting version, drRow is updated only if the insert did
                    ' not throw; a failure leaves the row untouched.
                    drRow("WarningTempID") = guidWarningTempID
                End With

            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.InsertAutoKeys: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' The row-keyed variant on the caller's connection; drRow is only read, never written.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Using comNew As New SqlCommand(strSQL, scConnection)

                With comNew
                    ' The key is read from the row like the other columns, with no DBNull mapping,
                    ' so every value passes through as stored.
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                    .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                    .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                    .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                    .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                    .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                    .ExecuteNonQuery()
                End With

            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Enlists the command in stTransaction, so the new row becomes permanent only when the caller
    ''' commits, and a rollback removes it. The returned Guid therefore names a stored row only
    ''' after a commit; after a rollback no row carries it.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String) As Guid
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            Dim guidWarningTempID As Guid

            guidWarningTempID = Guid.NewGuid

            ' stTransaction must belong to scConnection and still be active. A transaction from
            ' another connection, or one already committed or rolled back, makes ExecuteNonQuery
            ' throw InvalidOperationException.
            Using comNew As New SqlCommand(strSQL, scConnection, stTransaction)

                With comNew
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    If strWarningTempAssetNumber Is Nothing Then
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                    End If
                    If intWarningTempInventoryID Is Nothing Then
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                    End If
                    If intWarningTempLocationID Is Nothing Then
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                    End If
                    If dtWarningTempDate Is Nothing Then
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                    End If
                    If strWarningTempMachine Is Nothing Then
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                    End If
                    .ExecuteNonQuery()
                End With

            End Using

            Return guidWarningTempID

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The caller-keyed variant inside the caller's transaction. A failing insert throws here, but
    ''' this method does not roll anything back; the caller decides whether to commit or roll back
    ''' after catching the wrapped exception.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Nullable(Of Integer), ByVal intWarningTempLocationID As Nullable(Of Integer), ByVal dtWarningTempDate As Nullable(Of Date), ByVal strWarningTempMachine As String)
        Try

            Const strSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) " & _
                "VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"

            ' Passing stTransaction to the constructor sets the command's Transaction. That is
            ' what allows the statement to run on a connection with a pending local transaction,
            ' which the transactionless overloads cannot do.
            Using comNew As New SqlCommand(strSQL, scConnection, stTransaction)

                With comNew
                    .Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    If strWarningTempAssetNumber Is Nothing Then
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                    End If
                    If intWarningTempInventoryID Is Nothing Then
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                    End If
                    If intWarningTempLocationID Is Nothing Then
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                    End If
                    If dtWarningTempDate Is Nothing Then
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                    End If
                    If strWarningTempMachine Is Nothing Then
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                    End If
                    .ExecuteNonQuery()
                End With

            End Using

        Catch x As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Because of the wrapping, callers that need the server's error number must read it
            ' from the SqlException in InnerException; catching SqlException directly around this
            ' call will not see it.
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub


#End Region

End Class
