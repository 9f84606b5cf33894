Imports System.Data.SqlClient

''' <summary>
''' Data access for the aCost table, all Shared. Most operations come in three forms: one opens its
''' own connection from ApplicationVariables.gConnectionString; one uses the caller's open
''' connection; one uses the caller's connection together with its transaction. Errors are rethrown
''' as ApplicationException with the method name and the original exception as InnerException,
''' except ThreadAbortException and the helpers that have no Try block.
''' </summary>
Friend NotInheritable Class clsaCost

#Region "Insert"

    ''' <summary>
    ''' Insert data to table "aCost" and return SQL GUID.
    ''' </summary>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Function Insert(ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    ) As Guid
        ' Returns the new CostID. The ID is made here, before the connection opens, so the caller
        ' gets the key without reading the row back. If the insert fails, an exception is thrown
        ' and no ID is returned.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Insert = System.Guid.NewGuid

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' CostID is always sent explicitly, never left to a default, so the returned
                    ' Guid is the stored key.
                    cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = Insert

                    ' A Nullable with no value would box to Nothing. SqlClient treats a parameter
                    ' whose Value is Nothing as not supplied, and the statement fails.
                    ' DBNull.Value is what writes SQL NULL. Each column below follows the same
                    ' rule.
                    If Not dtCostStartDate.HasValue Then
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                    End If

                    If Not dtCostEndDate.HasValue Then
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                    End If

                    If Not decLocationID.HasValue Then
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    End If

                    If Not decAssetID.HasValue Then
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    If Not decCostRate.HasValue Then
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                    End If

                    If Not blnCostIsActive.HasValue Then
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                    End If

                    If Not decCostTotal.HasValue Then
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                    End If

                    ' The row count is not read. Success means only that no exception was thrown.
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so a thread abort is not reported as an
            ' ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other error, SqlException included, is wrapped. Callers catch
            ' ApplicationException and find the database error in InnerException.
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert data to table "aCost".
    ''' </summary>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Insert(ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )
        ' Same insert, but with a CostID chosen by the caller. That ID is the key later Update,
        ' Delete and GetDataRow calls take.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                    If Not dtCostStartDate.HasValue Then
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                    End If

                    If Not dtCostEndDate.HasValue Then
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                    End If

                    If Not decLocationID.HasValue Then
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    End If

                    If Not decAssetID.HasValue Then
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    If Not decCostRate.HasValue Then
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                    End If

                    If Not blnCostIsActive.HasValue Then
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                    End If

                    If Not decCostTotal.HasValue Then
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                    End If

                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert data to table "aCost" and return SQL GUID.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    ) As Guid
        ' Returns the generated CostID, as the first overload does, but on the caller's
        ' connection.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Insert = System.Guid.NewGuid

            ' The caller's connection must already be open. It is neither opened nor closed here,
            ' so several calls can share it. Without the transaction argument, this fails if the
            ' connection has a pending local transaction.
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = Insert

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert data to table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection _
    , ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )
        ' Caller-supplied CostID on the caller's open connection. The connection stays open
        ' afterwards.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Insert data to table "aCost" and return SQL GUID.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    ) As Guid
        ' Insert inside the caller's transaction. The row is kept only if the caller commits.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Insert = System.Guid.NewGuid

            ' SqlClient requires a command on a connection with a pending local transaction to
            ' carry that transaction. These overloads exist for that case; the connection-only
            ' overloads cannot be used there.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = Insert

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Insert data to table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )
        ' Caller-supplied CostID inside the caller's transaction. The row becomes visible to other
        ' connections only after commit, depending on their isolation level.
        Try
            Const strSQL As String = "INSERT INTO [aCost] ([CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal]) VALUES (@CostID, @CostStartDate, @CostEndDate, @LocationID, @AssetID, @CostRate, @CostIsActive, @CostTotal)"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Insert: Error inserting record to table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Update(ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )

        ' Overwrites every column of the record. A parameter passed as Nothing writes NULL, so to
        ' change one field, pass the current values of the others or use the ParamArray overload.
        Try
            Const strSQL As String = "UPDATE [aCost] SET [CostStartDate] = @CostStartDate, [CostEndDate] = @CostEndDate, [LocationID] = @LocationID, [AssetID] = @AssetID, [CostRate] = @CostRate, [CostIsActive] = @CostIsActive, [CostTotal] = @CostTotal WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' The WHERE clause matches on CostID only. No other column identifies the row.
                    cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                    If Not dtCostStartDate.HasValue Then
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                    End If

                    If Not dtCostEndDate.HasValue Then
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                    End If

                    If Not decLocationID.HasValue Then
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                    End If

                    If Not decAssetID.HasValue Then
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                    End If

                    If Not decCostRate.HasValue Then
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                    End If

                    If Not blnCostIsActive.HasValue Then
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                    End If

                    If Not decCostTotal.HasValue Then
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                    End If

                    ' An ID with no record updates zero rows and raises no error.
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter values containing the columns and values to be updated</param>
    Friend Shared Sub Update(ByVal guidCostID As Guid, ByVal ParamArray aspParams As SqlParameter())
        Dim lngRowsAffected As Integer

        Dim strSQL As String
        Dim lstSetFields As New List(Of String)

        ' Builds a SET list from the parameters passed in, so only those columns change.
        Try
            For Each spParam As SqlParameter In aspParams
                ' The name after '@' becomes the column name. Names without '@' are rejected
                ' before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' For example, @CostRate becomes "[CostRate] = @CostRate". The parameter name must
                ' therefore match the column name exactly.
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            ' With no parameters the list is empty and the statement reads "SET  WHERE". The
            ' server rejects it, so at least one parameter is needed.
            strSQL = "UPDATE [aCost] SET " & String.Join(", ", lstSetFields.ToArray) & " WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' @CostID is added here. The caller must not pass a parameter named @CostID,
                    ' because the name would then appear twice in the same command.
                    cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID
                    ' The caller's SqlParameter objects join this command's collection and stay
                    ' attached to it. Passing the same instances to another command throws, so
                    ' build new ones for each call.
                    cmd.Parameters.AddRange(aspParams)
                    lngRowsAffected = cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection _
    , ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )
        ' Full overwrite on the caller's open connection. The same NULL rule applies as for the
        ' first Update.
        Try
            Const strSQL As String = "UPDATE [aCost] SET [CostStartDate] = @CostStartDate, [CostEndDate] = @CostEndDate, [LocationID] = @LocationID, [AssetID] = @AssetID, [CostRate] = @CostRate, [CostIsActive] = @CostIsActive, [CostTotal] = @CostTotal WHERE [CostID] = @CostID"

            ' The connection is not opened or closed here. It must have no pending transaction;
            ' use the overload that takes one instead.
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Array of SqlParameter values containing the columns and values to be updated</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid, ByVal ParamArray aspParams As SqlParameter())
        Dim lngRowsAffected As Integer

        Dim lstSetFields As New List(Of String)

        ' ParamArray update on the caller's open connection. It has the same naming rule, needs at
        ' least one parameter, and adds @CostID itself.
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            ' This SQL is built only after every name has passed the '@' check, so a bad name
            ' fails before anything reaches the server.
            Dim strSQL As String = "UPDATE [aCost] SET " & String.Join(", ", lstSetFields.ToArray) & " WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID
                ' The parameters stay bound to this command after it is disposed. Use fresh
                ' SqlParameter objects on the next call.
                cmd.Parameters.AddRange(aspParams)
                lngRowsAffected = cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="dtCostStartDate">. Value can be NULL.</param>
    ''' <param name="dtCostEndDate">. Value can be NULL.</param>
    ''' <param name="decLocationID">. Value can be NULL.</param>
    ''' <param name="decAssetID">. Value can be NULL.</param>
    ''' <param name="decCostRate">. Value can be NULL.</param>
    ''' <param name="blnCostIsActive">. Value can be NULL.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection _
    , ByVal stTransaction As SqlTransaction _
    , ByVal guidCostID As Guid _
    , ByVal dtCostStartDate As Nullable(Of DateTime) _
    , ByVal dtCostEndDate As Nullable(Of DateTime) _
    , ByVal decLocationID As Nullable(Of Decimal) _
    , ByVal decAssetID As Nullable(Of Decimal) _
    , ByVal decCostRate As Nullable(Of Decimal) _
    , ByVal blnCostIsActive As Nullable(Of Boolean) _
    , ByVal decCostTotal As Nullable(Of Decimal) _
    )
        ' Full overwrite inside the caller's transaction. It takes effect only if the caller
        ' commits.
        Try
            Const strSQL As String = "UPDATE [aCost] SET [CostStartDate] = @CostStartDate, [CostEndDate] = @CostEndDate, [LocationID] = @LocationID, [AssetID] = @AssetID, [CostRate] = @CostRate, [CostIsActive] = @CostIsActive, [CostTotal] = @CostTotal WHERE [CostID] = @CostID"

            ' The transaction must belong to scConnection, or SqlClient refuses to run the
            ' command.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID

                If Not dtCostStartDate.HasValue Then
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostStartDate", SqlDbType.DateTime).Value = dtCostStartDate
                End If

                If Not dtCostEndDate.HasValue Then
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostEndDate", SqlDbType.DateTime).Value = dtCostEndDate
                End If

                If Not decLocationID.HasValue Then
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@LocationID", SqlDbType.Decimal).Value = decLocationID
                End If

                If Not decAssetID.HasValue Then
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If

                If Not decCostRate.HasValue Then
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostRate", SqlDbType.Decimal).Value = decCostRate
                End If

                If Not blnCostIsActive.HasValue Then
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostIsActive", SqlDbType.Bit).Value = blnCostIsActive
                End If

                If Not decCostTotal.HasValue Then
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@CostTotal", SqlDbType.Decimal).Value = decCostTotal
                End If

                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update record in table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Array of SqlParameter values containing the columns and values to be updated</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid, ByVal ParamArray aspParams As SqlParameter())
        Dim lngRowsAffected As Integer

        Dim lstSetFields As New List(Of String)

        ' ParamArray update inside the caller's transaction. It has the same rules: names start
        ' with '@', at least one parameter, and no @CostID.
        Try
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstSetFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next spParam

            ' For example, parameters @CostEndDate and @CostIsActive give "UPDATE [aCost] SET
            ' [CostEndDate] = @CostEndDate, [CostIsActive] = @CostIsActive WHERE [CostID] =
            ' @CostID".
            Dim strSQL As String = "UPDATE [aCost] SET " & String.Join(", ", lstSetFields.ToArray) & " WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@CostID", SqlDbType.UniqueIdentifier).Value = guidCostID
                cmd.Parameters.AddRange(aspParams)
                lngRowsAffected = cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Update: Error updating record in table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Get Records"

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' The function result starts as Nothing, so an empty table returns Nothing instead of
        ' raising an error.
        GetDataRow = Nothing

        Try
            ' This reads the whole table only to return its first row. With no ORDER BY, the
            ' server does not define which row that is.
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("aCost")
                            da.Fill(dt)
                            ' Rows(0) is read only when the table is not empty.
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Filters with equals conditions built from the parameter names. Returns the first
        ' matching row or Nothing.
        GetDataRow = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends of the name. For example, @LocationID gives
                ' "[LocationID] = @LocationID".
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            ' Conditions are joined with AND, so every one must hold. With no parameters there is
            ' no WHERE, and the first row of the whole table is returned.
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' A parameter whose Value is DBNull produces "column = NULL". Under the
                    ' default ANSI_NULLS setting that matches no row.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("aCost")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Like GetDataRow with parameters, except that string values are compared with LIKE.
        GetDataRowLike = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice depends on the runtime type of Value. Only a String uses LIKE;
                ' numbers, dates, Booleans and Guids still use =.
                If TypeOf spParam.Value Is String Then
                    ' The caller puts any wildcards into the value. For example, "%move%" matches
                    ' text containing "move". A value without % or _ acts as an exact match.
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("aCost")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRowLike = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidCostID As Guid) As DataRow
        ' Looks up one record by its key. Returns Nothing when no record has that ID.
        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    ' AddWithValue on a Guid infers the UniqueIdentifier type, matching the type
                    ' the Insert methods set explicitly.
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("aCost")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                GetDataRow = dt.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        ' Returns every record in a new DataTable named "aCost". An empty table still comes back
        ' with its columns.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTable = New DataTable("aCost")
                        da.Fill(GetDataTable)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable
        ' The sort text is checked by ValidateOrderBy before it is appended, because it goes into
        ' the SQL as text and cannot be bound as a parameter.
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTableSort = New DataTable("aCost")
                        da.Fill(GetDataTableSort)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Every record matching all the equals conditions. With no parameters, the whole table is
        ' returned.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            ' WHERE is added only when there is at least one condition, so an empty call returns
            ' the same as GetDataTable().
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTable = New DataTable("aCost")
                        da.Fill(GetDataTable)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            ' ORDER BY is appended after the WHERE clause, as SQL requires. The sort text is
            ' validated first.
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTableSort = New DataTable("aCost")
                        da.Fill(GetDataTableSort)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Strings use LIKE and everything else uses =, exactly as in GetDataRowLike.
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTableLike = New DataTable("aCost")
                        da.Fill(GetDataTableLike)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            ' Sorting comes after the mixed LIKE and equals filter.
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTableLikeSort = New DataTable("aCost")
                        da.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal guidCostID As Guid) As DataTable
        ' Returns a table with the rows whose CostID matches, and an empty table when none does.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTable = New DataTable("aCost")
                        da.Fill(GetDataTable)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidCostID As Guid) As DataTable
        ' The sort applies only to the rows matching this CostID.
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataTableSort = New DataTable("aCost")
                        da.Fill(GetDataTableSort)
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Fills a new DataSet with one table named "aCost".
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSet = New DataSet
                        ' The table name given to Fill lets callers use Tables("aCost") as well as
                        ' Tables(0).
                        da.Fill(GetDataSet, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Equals filter into a DataSet. The table is named "aCost" whatever the filter.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSet = New DataSet
                        da.Fill(GetDataSet, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' String values are compared with LIKE, so the caller supplies any wildcards.
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSetLike = New DataSet
                        da.Fill(GetDataSetLike, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSetLikeSort = New DataSet
                        da.Fill(GetDataSetLikeSort, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal guidCostID As Guid) As DataSet
        ' One-key lookup into a DataSet. The table exists even when no row matches.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSet = New DataSet
                        da.Fill(GetDataSet, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidCostID As Guid) As DataSet
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        GetDataSetSort = New DataSet
                        da.Fill(GetDataSetSort, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidCostID As Guid) As DataSet
        ' Same query and result as GetDataSet for one CostID.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    Using da As New SqlDataAdapter(cmd)
                        GetRecord = New DataSet
                        da.Fill(GetRecord, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Same as GetDataSet with parameters: an equals filter with AND, and the whole table when
        ' none are given.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetRecord = New DataSet
                        da.Fill(GetRecord, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Mixed LIKE and equals filter, returned as a DataSet.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        GetRecordLike = New DataSet
                        da.Fill(GetRecordLike, "aCost")
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' First row of the whole table, read on the caller's open connection. The row order is not
        ' defined.
        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            ' The connection is used as it is. It must be open and must have no pending
            ' transaction.
            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Equals filter on the caller's connection. Returns the first match or Nothing.
        GetDataRow = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' LIKE for string values, = for others, on the caller's connection.
        GetDataRowLike = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataRow
        ' Key lookup on the caller's connection. Returns Nothing when the ID is not found.
        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        ' Whole table on the caller's open connection.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataTable
        ' Whole table, sorted by a validated sort clause, on the caller's connection.
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Equals filter into a DataTable on the caller's connection. With no parameters there is
        ' no WHERE.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Equals filter plus sorting on the caller's connection. The sort clause must not be
        ' empty.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Mixed LIKE and equals filter on the caller's connection.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableLike = New DataTable("aCost")
                    da.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Mixed filter with sorting on the caller's connection.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableLikeSort = New DataTable("aCost")
                    da.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataTable
        ' Rows for one CostID on the caller's connection. The table is empty when there is no
        ' match.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataTable
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' Whole table into a DataSet on the caller's open connection.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetSort = New DataSet
                    da.Fill(GetDataSetSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Equals filter into a DataSet on the caller's connection.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetSort = New DataSet
                    da.Fill(GetDataSetSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Mixed LIKE and equals filter into a DataSet on the caller's connection.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetLike = New DataSet
                    da.Fill(GetDataSetLike, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetLikeSort = New DataSet
                    da.Fill(GetDataSetLikeSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataSet
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataSet
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetSort = New DataSet
                    da.Fill(GetDataSetSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid) As DataSet
        ' Same as GetDataSet for one CostID, on the caller's connection.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetRecord = New DataSet
                    da.Fill(GetRecord, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Equals filter into a DataSet on the caller's connection. With no parameters, the whole
        ' table is returned.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetRecord = New DataSet
                    da.Fill(GetRecord, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Mixed LIKE and equals filter into a DataSet on the caller's connection.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetRecordLike = New DataSet
                    da.Fill(GetRecordLike, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        ' First row of the whole table, read inside the caller's transaction. It sees that
        ' transaction's uncommitted changes.
        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            ' Reads on a connection with a pending transaction must carry it. These overloads let
            ' callers read rows they have just written in the same transaction.
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Equals filter inside the caller's transaction. Returns the first match or Nothing.
        GetDataRow = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Mixed LIKE and equals filter inside the caller's transaction.
        GetDataRowLike = Nothing

        Try
            Dim lstWhereFields As New List(Of String)

            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRowLike = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datarow containing record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid) As DataRow
        ' Key lookup inside the caller's transaction. A row inserted earlier in the same
        ' transaction is found.
        GetDataRow = Nothing

        Try
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("aCost")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataRow: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Whole table inside the caller's transaction.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Equals filter into a DataTable inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Equals filter plus sorting inside the caller's transaction. The sort clause must not be
        ' empty.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Mixed LIKE and equals filter inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableLike = New DataTable("aCost")
                    da.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableLikeSort = New DataTable("aCost")
                    da.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid) As DataTable
        ' Rows for one CostID inside the caller's transaction.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTable = New DataTable("aCost")
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as datatable.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid) As DataTable
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataTableSort = New DataTable("aCost")
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataTable: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' Whole table into a DataSet inside the caller's transaction.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        Try
            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetSort = New DataSet
                    da.Fill(GetDataSetSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Equals filter into a DataSet inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetSort = New DataSet
                    da.Fill(GetDataSetSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Mixed LIKE and equals filter into a DataSet inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetLike = New DataSet
                    da.Fill(GetDataSetLike, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="strOrderBy">The name of the column to sort the datatable by.</param>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")
            strSQL += " ORDER BY " & ValidateOrderBy(strOrderBy)

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSetLikeSort = New DataSet
                    da.Fill(GetDataSetLikeSort, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid) As DataSet
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetDataSet = New DataSet
                    da.Fill(GetDataSet, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetDataSet: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return table "aCost" as dataset.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid) As DataSet
        ' Same as GetDataSet for one CostID, inside the caller's transaction.
        Try
            ' Open the database connection
            Const strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                Using da As New SqlDataAdapter(cmd)
                    GetRecord = New DataSet
                    da.Fill(GetRecord, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Equals filter into a DataSet inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetRecord = New DataSet
                    da.Fill(GetRecord, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return dataset based upon aspParams array of SqlParameter values. The array values can hold column names and values to
    ''' be used to construct a SELECT statement. The SELECT statement returned is intended to return a list of records from the
    ''' database based upon a set of values. The aspParams array values are given as SqlParameters.
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    ''' <param name="aspParams">Variable length parameter list containing column and values for constructing SELECT statement.</param>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams As SqlParameter()) As DataSet
        ' Mixed LIKE and equals filter into a DataSet inside the caller's transaction.
        Try
            Dim lstWhereFields As New List(Of String)

            ' Open the database connection
            Dim strSQL As String = "SELECT [CostID], [CostStartDate], [CostEndDate], [LocationID], [AssetID], [CostRate], [CostIsActive], [CostTotal] FROM [aCost]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If lstWhereFields.Count > 0 Then strSQL += " WHERE " & Global.Microsoft.VisualBasic.Strings.Join(lstWhereFields.ToArray, " AND ")

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    GetRecordLike = New DataSet
                    da.Fill(GetRecordLike, "aCost")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.GetRecord: Error retrieving data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Delete Records"

    ''' <summary>
    ''' Delete record from table "aCost".
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidCostID As Guid)
        ' Deletes by key on its own connection. An ID with no record deletes nothing and raises no
        ' error.
        Try
            Const strSQL As String = "DELETE FROM [aCost] WHERE [CostID] = @CostID"

            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    ' The number of rows deleted is not read, so a missing record and a deleted
                    ' one look the same to the caller.
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Delete: Error deleting data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidCostID As Guid)
        ' Delete on the caller's open connection, which must have no pending transaction.
        Try
            Const strSQL As String = "DELETE FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Delete: Error deleting data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Delete record from table "aCost".
    ''' </summary>
    ''' <param name="scConnection">SQL connection.</param>
    ''' <param name="stTransaction">SQL transaction.</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidCostID As Guid)
        ' Delete inside the caller's transaction. The row is removed only if the caller commits.
        Try
            Const strSQL As String = "DELETE FROM [aCost] WHERE [CostID] = @CostID"

            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@CostID", guidCostID)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.Delete: Error deleting data from table ""aCost"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Return single row in datatable based on lookup of array of parameters.
    ''' </summary>
    ''' <param name="dtTable">The table to be filtered.</param>
    ''' <param name="aspParams">Array of SqlParameter values containing the information to be used to filter records from the table.</param>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataRow
        ' Filters a DataTable already in memory and does not query the database. The filter is
        ' written as a DataTable.Select expression, not as SQL with bound parameters, so each
        ' value is turned into literal text below.
        LookupDataRowFromTable = Nothing
        Dim lstWhereFields As New List(Of String)

        Try
            For Each spParam As SqlParameter In aspParams
                ' The name after '@' is used as the column name in the filter expression. For
                ' example, @AssetID becomes "AssetID = 12".
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' String is tested before IsNumeric, so a numeric-looking string such as "42" is
                ' compared as the text '42', not as a number.
                If TypeOf spParam.Value Is String Then
                    ' Single quotes inside the value are doubled so the literal stays closed. For
                    ' example, O'Neil becomes 'O''Neil'.
                    lstWhereFields.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    ' The Boolean is concatenated as the text True or False inside quotes.
                    lstWhereFields.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    ' Invariant culture keeps the text independent of the user's regional
                    ' settings.
                    lstWhereFields.Add(String.Format(Global.System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    ' Numbers are written with the invariant culture, so 12.5 stays "12.5" and
                    ' never becomes "12,5" under a comma-decimal culture.
                    lstWhereFields.Add(String.Format(Global.System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    ' Any other type ends here and the call fails. A DBNull value throws this
                    ' message. A Nothing value fails on GetType and is wrapped by the Catch below.
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next spParam

            ' Get the matching rows from the table
            Dim lstSelectedRows() As DataRow = dtTable.Select(String.Join(" AND ", lstWhereFields.ToArray))
            ' With no parameters the filter is an empty string, which selects every row, so the
            ' first row of the table is returned. With no match, Nothing is returned.
            If lstSelectedRows Is Nothing OrElse lstSelectedRows.Length = 0 Then
                Return Nothing
            End If
            Return lstSelectedRows(0)

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.LookupDataRowFromTable: Error filtering data in table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Return datatable based on lookup of array of parameters.
    ''' </summary>
    ''' <param name="dtTable">The table to be filtered.</param>
    ''' <param name="aspParams">Array of SqlParameter values containing the information to be used to filter records from the table.</param>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams As SqlParameter()) As DataTable
        ' Same filter rules as LookupDataRowFromTable. Every matching row is passed to ImportRow
        ' on an empty copy of dtTable.
        Dim lstWhereFields As New List(Of String)

        Try
            LookupDataTableFromTable = dtTable.Clone()

            ' Construct the criteria to filter the records from the table
            For Each spParam As SqlParameter In aspParams
                ' Each value is converted to literal filter text by type, in this order: String,
                ' Boolean, Date, numeric. Anything else throws.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                ElseIf TypeOf spParam.Value Is Boolean Then
                    lstWhereFields.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                ElseIf TypeOf spParam.Value Is Date Then
                    lstWhereFields.Add(String.Format(Global.System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                ElseIf IsNumeric(spParam.Value) Then
                    lstWhereFields.Add(String.Format(Global.System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                Else
                    Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                End If
            Next spParam

            ' Get the matching rows from the table
            Dim lstSelectedRows() As DataRow = dtTable.Select(String.Join(" AND ", lstWhereFields.ToArray))
            If lstSelectedRows Is Nothing Then Return LookupDataTableFromTable

            ' Import the rows into the resultant datatable
            For Each drRow As DataRow In lstSelectedRows
                LookupDataTableFromTable.ImportRow(drRow)
            Next drRow
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaCost.LookupDataTableFromTable: Error filtering data in table ""aCost"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Move cost records from one asset ID to another.
    ''' </summary>
    Friend Shared Sub UpdateAssetID(ByVal scConnection As SqlConnection, ByVal lngAssetID As Long _
    , ByVal lngNewAssetID As Long _
    )
        Dim strSQL As String
        ' Repoints every cost record from one asset to another in a single statement. If no record
        ' has the old ID, nothing changes and no error is raised. There is no Try block here, so
        ' SqlException reaches the caller unwrapped. The connection must be open and have no
        ' pending transaction.
        strSQL = "UPDATE aCost SET AssetID = @NewAssetID WHERE(AssetID = @AssetID)"

        Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
            cmd.Parameters.AddWithValue("@AssetID", lngAssetID)
            cmd.Parameters.AddWithValue("@NewAssetID", lngNewAssetID)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns what one hire has cost from its start date up to today. The record must exist and
    ''' must hold a start date and a rate. There is no Try block here, so a missing row (Rows(0) on
    ''' an empty table) or a NULL value raises its exception to the caller unwrapped, not as an
    ''' ApplicationException.
    ''' </summary>
    Friend Shared Function CalculateCost(ByVal guidCostID As Guid) As Double
        Dim strSQL As String
        strSQL = "SELECT CostID, CostStartDate, CostEndDate, CostRate FROM aCost WHERE(CostID = @CostID)"

        Dim ds As DataSet
        Dim dtStart As Date
        Dim dtEnd As Date
        Dim tsDays As TimeSpan
        Dim intDays As Integer
        Dim dblCostRate As Double

        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
            cnn.Open()
            ' The command is bound to CostID only, so the DataSet holds at most the rows with that
            ' ID, and only the first is used.
            cmd.Parameters.AddWithValue("@CostID", guidCostID).Value = guidCostID
            ds = New DataSet
            With New SqlClient.SqlDataAdapter(cmd)
                .Fill(ds, "aCost")
            End With
            cnn.Close()
        End Using

        ' The start date is turned into text in day/month/year order with the clock time fixed at
        ' 02:00:00. It is then converted back to a Date by implicit conversion under the current
        ' culture, so that culture has to read dd/MM/yyyy text as day/month/year. The result is
        ' that the time of day the hire began plays no part in the count.
        dtStart = Format(ds.Tables(0).Rows(0).Item("CostStartDate"), "dd/MM/yyyy 02:00:00")
        ' Today is normalised the same way, to 02:00:00. This makes the span below a whole number
        ' of days. The figure is the running cost up to today, not up to CostEndDate, which is
        ' never read here.
        dtEnd = Format(Now, "dd/MM/yyyy 02:00:00")
        ' A NULL CostRate cannot be converted to Double, and the call then fails with an
        ' exception.
        dblCostRate = ds.Tables(0).Rows(0).Item("CostRate")
        tsDays = dtEnd - dtStart
        ' One is added so that both the start day and today are charged. For example, a start of 1
        ' March 17:45 and a run on 3 March 09:10 both become 02:00, which is 2 days apart, so 3
        ' days are charged. A hire that starts today counts 0 + 1 = 1 day. A start date two days
        ' in the future gives -2 + 1 = -1 day.
        intDays = tsDays.Days + 1

        ' For example, a rate of 40 over 3 days gives 120. The rate was read as a Double, so the
        ' result is a binary floating-point value rather than a Decimal.
        CalculateCost = dblCostRate * intDays
    End Function

    ''' <summary>
    ''' Fills in CostTotal for every finished hire that has no total yet. It uses the same day count
    ''' as CalculateCost, but it ends at CostEndDate instead of today.
    ''' </summary>
    Friend Shared Sub UpdateTotalCost()
        Dim strSQL As String
        ' This selects only inactive records whose total is still NULL. A record that already has
        ' a total is never recalculated, so running this again only picks up records that are
        ' still missing one.
        strSQL = "SELECT CostID, CostStartDate, CostEndDate, CostRate FROM aCost WHERE(CostIsActive = 0) And (CostTotal Is NULL)"

        Dim ds As DataSet
        Dim guidCostID As Guid
        Dim dtStart As Date
        Dim dtEnd As Date
        Dim tsDays As TimeSpan
        Dim intDays As Integer
        Dim dblCostTotal As Double
        Dim dblCostRate As Double

        ' The whole list of records to fill in is read and the connection closed before any update
        ' starts. Records that become inactive during the loop wait for the next run.
        Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
            cnn.Open()
            ds = New DataSet
            With New SqlClient.SqlDataAdapter(cmd)
                .Fill(ds, "aCost")
            End With
            cnn.Close()
        End Using

        For intCounter As Integer = 0 To ds.Tables(0).Rows.Count - 1
            guidCostID = ds.Tables(0).Rows(intCounter).Item("CostID")
            ' Same normalisation as in CalculateCost: both dates are set to 02:00:00 via
            ' dd/MM/yyyy text, so the difference is in whole calendar days under a culture that
            ' reads that order.
            dtStart = Format(ds.Tables(0).Rows(intCounter).Item("CostStartDate"), "dd/MM/yyyy 02:00:00")
            ' The end date comes from the record itself. An inactive record with a NULL
            ' CostEndDate cannot be converted to Date, and the loop stops there with an exception.
            dtEnd = Format(ds.Tables(0).Rows(intCounter).Item("CostEndDate"), "dd/MM/yyyy 02:00:00")
            dblCostRate = ds.Tables(0).Rows(intCounter).Item("CostRate")
            tsDays = dtEnd - dtStart
            ' Both ends are inclusive. For example, a start of 10 June and an end of 14 June give
            ' 4 + 1 = 5 days.
            intDays = tsDays.Days + 1
            ' For example, a rate of 25.5 over 5 days stores a total of 127.5.
            dblCostTotal = dblCostRate * intDays

            strSQL = "UPDATE aCost SET CostTotal = @CostTotal WHERE (CostID = @CostID)"
            ' Each record is written on its own connection, with no transaction around the loop.
            ' If one update fails, the totals already written stay. The rest remain NULL, and the
            ' selection above picks them up on the next run.
            Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@CostID", guidCostID)
                    cmd.Parameters.AddWithValue("@CostTotal", dblCostTotal)
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Next intCounter
    End Sub

    ''' <summary>
    ''' Ends a hire once its asset is recorded at a different location. The cost record's LocationID
    ''' is compared with the asset's current LocationID in eaAsset. The caller's connection must be
    ''' open and have no pending transaction, because none of these commands set one. There is no
    ''' Try block, so errors reach the caller as raised.
    ''' </summary>
    Friend Shared Function UpdateLocation(ByVal cnn As SqlConnection _
        , ByVal guidCostID As Guid _
        ) As Boolean

        Dim strSQL As String
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim lngLocationID As Long
        Dim lngCurrentLocationID As Long
        Dim lngAssetID As Long
        Dim dtReturn As Date

        ' The INNER JOIN means a cost record whose AssetID has no row in eaAsset returns nothing.
        ' In that case the IDs below stay at 0.
        strSQL = "SELECT aCost.CostID, aCost.LocationID, eaAsset.LocationID AS CurrentLocationID, aCost.AssetID FROM aCost" _
            & " INNER JOIN eaAsset ON aCost.AssetID = eaAsset.AssetID WHERE (aCost.CostID = @CostID)"
        cmd = New SqlClient.SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@CostID", guidCostID).Value = guidCostID

        dr = cmd.ExecuteReader
        Try
            ' If several rows came back, the values from the last one read win. If none came back, all
            ' three stay 0, so the comparison below finds them equal and nothing changes.
            Do While dr.Read
                ' A NULL location or asset ID cannot be converted to Long, and the call fails at that
                ' point.
                lngLocationID = dr.Item("LocationID")
                lngCurrentLocationID = dr.Item("CurrentLocationID")
                lngAssetID = dr.Item("AssetID")
            Loop
        Finally
            ' The reader has to be closed before the same connection runs another command. SqlClient
            ' allows only one open reader per connection unless multiple active result sets are
            ' enabled in the connection string.
            dr.Close()
        End Try

        ' A change of location is the only trigger. If the asset is still where the cost record
        ' says, the hire stays open.
        If lngCurrentLocationID <> lngLocationID Then
            ' The return date is looked up for the cost record's own location, not for the asset's
            ' current one.
            dtReturn = clseaTransaction.GetReturnDate(lngLocationID)
            ' Comparing a Date with Nothing compares it with the default Date value. Any other
            ' return counts as a real return date and closes the hire.
            If dtReturn <> Nothing Then
                ' The end date and the inactive flag are written in one UPDATE through the
                ' ParamArray overload on this connection. If that fails, its ApplicationException
                ' propagates and the eaTransaction update below does not run.
                Update(cnn, guidCostID, New SqlParameter("@CostEndDate", dtReturn), New SqlParameter("@CostIsActive", False))

                ' Every eaTransaction row for this asset whose comments contain "move to" is
                ' marked, not just the latest one. Rows already marked are set to 1 again.
                strSQL = "UPDATE eaTransaction SET TransactionIsCost = 1 WHERE (TransactionComments LIKE N'%move to%') AND (AssetID = @AssetID)"
                ' This runs only after the cost record has been closed. A failure here leaves the
                ' cost record closed and the transactions unmarked, because no transaction spans
                ' both statements.
                Using cmdUpdate As New SqlClient.SqlCommand(strSQL, cnn)
                    cmdUpdate.Parameters.AddWithValue("@AssetID", lngAssetID)
                    cmdUpdate.ExecuteNonQuery()
                End Using
                UpdateLocation = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds an open hire for the asset at the location: one with no CostEndDate and the given
    ''' active flag. With no match, result keeps the value it was declared with. The caller's
    ''' connection must be open and have no pending transaction.
    ''' </summary>
    Friend Shared Function CheckRecord(ByVal cnn As SqlConnection, ByVal lngAssetID As Long, ByVal lngLocationID As Long, ByVal blnIsActive As Boolean) As Guid
        Dim strSQL As String
        Dim result As Guid = Nothing

        strSQL = "SELECT CostID, CostStartDate, CostEndDate, LocationID, AssetID, CostRate, CostIsActive FROM aCost" _
                & " WHERE(AssetID = @AssetID) AND (LocationID = @LocationID) AND (CostEndDate IS NULL) AND (CostIsActive = @CostIsActive)"
        Dim cmd As SqlCommand = New SqlClient.SqlCommand(strSQL, cnn)
        cmd.Parameters.AddWithValue("@AssetID", lngAssetID).Value = lngAssetID
        cmd.Parameters.AddWithValue("@LocationID", lngLocationID).Value = lngLocationID
        cmd.Parameters.AddWithValue("@CostIsActive", blnIsActive).Value = blnIsActive
        Dim dr As SqlDataReader = cmd.ExecuteReader
        ' If more than one open record matches, the CostID of the last row read is returned. The
        ' query has no ORDER BY, so which one that is, is not defined.
        Do While dr.Read
            result = dr(0)
        Loop
        ' The reader is closed before returning so the caller's connection can run its next
        ' command.
        dr.Close()
        Return result
    End Function

    ''' <summary>
    ''' Allow only column names, optionally followed by ASC or DESC, separated by commas.
    ''' </summary>
    ''' <param name="strOrderBy">The sort clause to check.</param>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' A Nothing or empty value is returned as a constant sort, so the Sort methods' SQL does not
        ' end in a bare "ORDER BY " and the rows come back in no particular order.
        If String.IsNullOrEmpty(strOrderBy) Then Return "(SELECT NULL)"
        ' Only names made of word characters, square brackets and dots are accepted, each
        ' optionally followed by ASC or DESC (any case), with commas between them. For example,
        ' "CostStartDate DESC, [AssetID] asc" and "aCost.CostRate" pass. "CostRate + 1" and
        ' "LEN(CostID)" throw, because operators, parentheses and extra words are not matched.
        If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^\s*[\w\[\]\.]+(\s+(ASC|DESC))?(\s*,\s*[\w\[\]\.]+(\s+(ASC|DESC))?)*\s*$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid sort order: " & strOrderBy)
        End If
        ' The text is returned unchanged once it matches and goes straight into the SQL, so the
        ' pattern is the only check the sort clause gets.
        Return strOrderBy
    End Function

#End Region

End Class
