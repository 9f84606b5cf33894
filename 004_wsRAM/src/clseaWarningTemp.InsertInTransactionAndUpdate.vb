' Reads and writes rows of the eaWarningTemp table through parameterized SQL: inserts from a
' DataRow, overwrites all five data columns or only chosen ones for one WarningTempID, and reads
' the first row of the table. Most operations come in three forms: one opens its own connection
' from ApplicationVariables.gConnectionString, one runs on an already open connection the caller
' supplies, and one runs on a caller's connection inside the caller's transaction. The methods
' share no state, so each call stands alone and only the caller's connection or transaction ties
' several calls together. Each member rethrows ThreadAbortException unchanged and wraps any other
' failure in an ApplicationException that names the method and the table and keeps the original as
' InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaWarningTemp

    ''' <summary>
    ''' Inserts one row inside the caller's transaction and creates its key here rather than taking
    ''' it from drRow. drRow must hold all five data columns; their values are sent as they are, so
    ''' a DBNull in the row stores NULL. The caller's connection must already be open, and
    ''' stTransaction must belong to it.
    ''' </summary>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)
        Try
            Dim stSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"
            ' The Guid is made once and held in a local so the same value goes into the INSERT and
            ' back into the row.
            Dim guidWarningTempID As Guid = Guid.NewGuid
            Using cmdInsert As New SqlCommand(stSQL, scConnection, stTransaction)
                cmdInsert.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                cmdInsert.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                cmdInsert.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                cmdInsert.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                cmdInsert.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                cmdInsert.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                cmdInsert.ExecuteNonQuery()
                ' The row only gets the new key after ExecuteNonQuery returns. If the insert
                ' fails, the row keeps whatever WarningTempID it had. If the caller later rolls
                ' the transaction back, the row still holds a key that is no longer in the table.
                drRow("WarningTempID") = guidWarningTempID
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are passed on as they are, so the general handler below does not wrap
            ' them.
            Throw
        Catch ex As Exception
            ' Wrapping adds the method and table to the message, and the original exception stays
            ' reachable through InnerException.
            Throw New ApplicationException("clseaWarningTemp.InsertAutoKeys: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the row with the WarningTempID already in drRow, inside the caller's transaction.
    ''' The row is only read, never changed. If the server rejects the statement, that SqlException
    ''' comes back wrapped like every other failure.
    ''' </summary>
    Friend Shared Sub InsertManualKeys(scConnection As SqlConnection, stTransaction As SqlTransaction, drRow As DataRow)
        Try
            Dim stSQL As String = "INSERT INTO [eaWarningTemp] ([WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine]) VALUES (@WarningTempID, @WarningTempAssetNumber, @WarningTempInventoryID, @WarningTempLocationID, @WarningTempDate, @WarningTempMachine)"
            Using cmdInsert As New SqlCommand(stSQL, scConnection, stTransaction)
                ' The key is taken from the row as it is. The column must therefore be filled
                ' before the call, because a DBNull here sends NULL as the ID.
                cmdInsert.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                cmdInsert.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                cmdInsert.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                cmdInsert.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                cmdInsert.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                cmdInsert.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                cmdInsert.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Insert: Error inserting record to table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites all five data columns of the row with this ID, on a connection opened and closed
    ''' just for this call, outside any connection or transaction the caller holds. A parameter that
    ''' is Nothing or has no value clears its column to NULL rather than leaving it as it was. For
    ''' example, passing Nothing for intWarningTempLocationID sets WarningTempLocationID to NULL.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Integer?, ByVal intWarningTempLocationID As Integer?, ByVal dtWarningTempDate As Date?, ByVal strWarningTempMachine As String)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                    cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    ' Nothing is turned into DBNull.Value because ADO.NET treats a parameter whose
                    ' Value is Nothing as not supplied, and the query would then fail. DBNull
                    ' sends a real NULL.
                    If strWarningTempAssetNumber Is Nothing Then
                        cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                    End If
                    ' With a nullable Integer, HasValue decides between NULL and the boxed number,
                    ' so zero is stored as 0 and not as NULL.
                    If Not intWarningTempInventoryID.HasValue Then
                        cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                    End If
                    If Not intWarningTempLocationID.HasValue Then
                        cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                    End If
                    ' The date follows the same rule: only a Date? with no value becomes NULL.
                    If Not dtWarningTempDate.HasValue Then
                        cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                    End If
                    If strWarningTempMachine Is Nothing Then
                        cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                    End If
                    ' The count of affected rows is thrown away. An ID that matches nothing
                    ' updates no row and raises no error.
                    cmdUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same full overwrite as the overload above, but each value comes straight from drRow and
    ''' DBNull passes through as NULL. drRow must have all six columns, and the WHERE clause uses
    ''' its WarningTempID.
    ''' </summary>
    Friend Shared Sub Update(ByVal drRow As DataRow)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                    cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                    cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                    cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                    cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                    cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                    cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                    cmdUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal guidWarningTempID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim stSQL As String
        Dim alsParamList As New List(Of String)
        Try
            For Each prmParam As SqlParameter In aspParams
                ' Names are checked before any connection opens, so a bad name fails without
                ' touching the database. The throw is inside the Try, so the generic handler wraps
                ' it and adds its own prefix to this message.
                If Not prmParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                ' The column name comes from the parameter name, so each name must match a column
                ' exactly. TrimStart removes every leading '@', so "@@X" names column [X] but
                ' still refers to parameter @@X.
                alsParamList.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
            Next
            ' Only column names built from parameter names are spliced into the SQL text; all
            ' values still travel as parameters.
            stSQL = "UPDATE [eaWarningTemp] SET " & String.Join(", ", alsParamList.ToArray) & " WHERE [WarningTempID] = @WarningTempID"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                    cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                    ' The caller's SqlParameter objects are attached as given, with their own
                    ' types, sizes and values. A Nothing value here is not turned into DBNull the
                    ' way the typed overloads do it.
                    cmdUpdate.Parameters.AddRange(aspParams)
                    cmdUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite on a connection the caller has already opened; this method neither opens nor
    ''' closes it. It sets no transaction on the command, so if a local transaction is pending on
    ''' that connection, ADO.NET refuses to run the command. In that case use the overload that
    ''' takes stTransaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Integer?, ByVal intWarningTempLocationID As Integer?, ByVal dtWarningTempDate As Date?, ByVal strWarningTempMachine As String)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                ' The same Nothing-to-DBNull mapping as the self-connecting overload, so a missing
                ' value clears the column.
                If strWarningTempAssetNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                End If
                If Not intWarningTempInventoryID.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                End If
                If Not intWarningTempLocationID.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                End If
                If Not dtWarningTempDate.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                End If
                If strWarningTempMachine Is Nothing Then
                    cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                End If
                ' As in the other overloads, the number of affected rows is not checked.
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes all five columns from drRow on the caller's open connection without a transaction.
    ''' Values, including DBNull, are copied from the row as they are.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As DataRow)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidWarningTempID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim stSQL As String
        Dim alsParamList As New List(Of String)
        Try
            For Each prmParam As SqlParameter In aspParams
                ' This check again runs before the command is built, and its message gets wrapped
                ' by the handler below.
                If Not prmParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                alsParamList.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
            Next
            stSQL = "UPDATE [eaWarningTemp] SET " & String.Join(", ", alsParamList.ToArray) & " WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                cmdUpdate.Parameters.AddRange(aspParams)
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Full overwrite joined to the caller's transaction, so a rollback by the caller undoes it.
    ''' The connection must be open and must own stTransaction. Nothing or no value still becomes
    ''' NULL.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid, ByVal strWarningTempAssetNumber As String, ByVal intWarningTempInventoryID As Integer?, ByVal intWarningTempLocationID As Integer?, ByVal dtWarningTempDate As Date?, ByVal strWarningTempMachine As String)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                If strWarningTempAssetNumber Is Nothing Then
                    cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = strWarningTempAssetNumber
                End If
                If Not intWarningTempInventoryID.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = intWarningTempInventoryID
                End If
                If Not intWarningTempLocationID.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = intWarningTempLocationID
                End If
                If Not dtWarningTempDate.HasValue Then
                    cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = dtWarningTempDate
                End If
                If strWarningTempMachine Is Nothing Then
                    cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = strWarningTempMachine
                End If
                ' Nothing is committed here; the write becomes final only when the caller commits
                ' stTransaction.
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies all five columns from drRow inside the caller's transaction, looking the row up by
    ''' drRow("WarningTempID"). Column values are passed on unchanged.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As DataRow)
        Try
            Dim stSQL As String = "UPDATE [eaWarningTemp] SET [WarningTempAssetNumber] = @WarningTempAssetNumber, [WarningTempInventoryID] = @WarningTempInventoryID, [WarningTempLocationID] = @WarningTempLocationID, [WarningTempDate] = @WarningTempDate, [WarningTempMachine] = @WarningTempMachine WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = drRow("WarningTempID")
                cmdUpdate.Parameters.Add("@WarningTempAssetNumber", SqlDbType.NVarChar).Value = drRow("WarningTempAssetNumber")
                cmdUpdate.Parameters.Add("@WarningTempInventoryID", SqlDbType.Int).Value = drRow("WarningTempInventoryID")
                cmdUpdate.Parameters.Add("@WarningTempLocationID", SqlDbType.Int).Value = drRow("WarningTempLocationID")
                cmdUpdate.Parameters.Add("@WarningTempDate", SqlDbType.DateTime).Value = drRow("WarningTempDate")
                cmdUpdate.Parameters.Add("@WarningTempMachine", SqlDbType.NVarChar).Value = drRow("WarningTempMachine")
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Partial update inside the caller's transaction: only the columns named by aspParams change,
    ''' and each name must start with '@' and match a column.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidWarningTempID As Guid, ByVal ParamArray aspParams() As SqlParameter)
        Dim stSQL As String
        Dim alsParamList As New List(Of String)
        Try
            For Each prmParam As SqlParameter In aspParams
                If Not prmParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                alsParamList.Add("[" & prmParam.ParameterName.TrimStart("@"c) & "] = " & prmParam.ParameterName)
            Next
            stSQL = "UPDATE [eaWarningTemp] SET " & String.Join(", ", alsParamList.ToArray) & " WHERE [WarningTempID] = @WarningTempID"
            Using cmdUpdate As New SqlCommand(stSQL, scConnection, stTransaction)
                cmdUpdate.Parameters.Add("@WarningTempID", SqlDbType.UniqueIdentifier).Value = guidWarningTempID
                ' The WHERE parameter is added first and the caller's parameters after it, so the
                ' SQL text refers to all of them by name and their order does not matter.
                cmdUpdate.Parameters.AddRange(aspParams)
                cmdUpdate.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clseaWarningTemp.Update: Error updating record in table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every row of eaWarningTemp into a DataTable and returns the first. The query has no
    ''' WHERE or ORDER BY, so which row comes first is up to the server. An empty table returns
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' The result is preset to Nothing, so an empty table leaves it unchanged and the caller
        ' must check for Nothing.
        GetDataRow = Nothing
        Try
            Dim stSQL As String = "SELECT [WarningTempID], [WarningTempAssetNumber], [WarningTempInventoryID], [WarningTempLocationID], [WarningTempDate], [WarningTempMachine] FROM [eaWarningTemp]"
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using cmdSelect As New SqlCommand(stSQL, scConnection)
                    Using afData As New SqlDataAdapter(cmdSelect)
                        Using tblData As New DataTable("eaWarningTemp")
                            ' Fill reads the whole table even though only one row is returned, so
                            ' the cost grows with the size of the table.
                            afData.Fill(tblData)
                            If tblData.Rows.Count > 0 Then
                                ' The returned row still belongs to tblData and reaches it through
                                ' its Table property, even after the Using block disposes the
                                ' table.
                                GetDataRow = tblData.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Failures to open, query or fill all arrive here and are wrapped with the GetDataRow
            ' name.
            Throw New ApplicationException("clseaWarningTemp.GetDataRow: Error retrieving data from table ""eaWarningTemp"": " & ex.Message, ex)
        End Try
    End Function

End Class
