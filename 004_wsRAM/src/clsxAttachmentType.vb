Friend NotInheritable Class clsxAttachmentType

#Region "METHODS: WRITE"

#Region "INSERT METHODS"

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns>Identity value associated with the table's [AttachmentTypeID] field.</returns>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.<para></para>To return a <see cref="Boolean">Boolean</see> value instead of the record's identity, use the <see cref="clsDATA_TABLE.ReturnSuccess(Integer)"/> function.</remarks>
    Friend Shared Function Insert(ByVal strAttachmentTypeDescription As String) As Long

        Try
            Dim strSQLCommand As String = "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (@AttachmentTypeDescription)"
            Using sdcConnection As New SqlClient.SqlConnection(gConnectionString)
                sdcConnection.Open()
                Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, sdcConnection)
                    sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                    sccCommand.ExecuteNonQuery()
                End Using
                Using sccCommand As New SqlClient.SqlCommand("SELECT @@Identity", sdcConnection)
                    Insert = CType(sccCommand.ExecuteScalar, Long)
                End Using
                sdcConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Sub Insert(ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "SET IDENTITY_INSERT [xAttachmentType] ON; INSERT INTO [xAttachmentType] ([AttachmentTypeID], [AttachmentTypeDescription]) VALUES (@AttachmentTypeID, @AttachmentTypeDescription); SET IDENTITY_INSERT [xAttachmentType] OFF"
            Using sdcConnection As New SqlClient.SqlConnection(gConnectionString)
                sdcConnection.Open()
                Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, sdcConnection)
                    sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                    sccCommand.ExecuteNonQuery()
                End Using
                sdcConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns>Identity value associated with the table's [AttachmentTypeID] field.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    ''' <remarks>To return a <see cref="Boolean">Boolean</see> value instead of the record's identity, use the <see cref="clsDATA_TABLE.ReturnSuccess(Integer)"/> function.</remarks>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection,
                                  ByVal strAttachmentTypeDescription As String) As Long

        Try
            Dim strSQLCommand As String = "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (@AttachmentTypeDescription)"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection)
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
            Using sccCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                Insert = CType(sccCommand.ExecuteScalar, Long)
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "INSERT INTO [xAttachmentType] ([AttachmentTypeID], [AttachmentTypeDescription]) VALUES (@AttachmentTypeID, @AttachmentTypeDescription)"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns>Identity value associated with the table's [AttachmentTypeID] field.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    ''' <remarks>To return a <see cref="Boolean">Boolean</see> value instead of the record's identity, use the <see cref="clsDATA_TABLE.ReturnSuccess(Integer)"/> function.</remarks>
    Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection,
                                  ByVal stTransaction As SqlClient.SqlTransaction,
                                  ByVal strAttachmentTypeDescription As String) As Long

        Try
            Dim strSQLCommand As String = "INSERT INTO [xAttachmentType] ([AttachmentTypeDescription]) VALUES (@AttachmentTypeDescription)"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection, stTransaction)
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
            Using sccCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                Insert = CType(sccCommand.ExecuteScalar, Long)
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Inserts a record to the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal stTransaction As SqlClient.SqlTransaction,
                             ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "INSERT INTO [xAttachmentType] ([AttachmentTypeID], [AttachmentTypeDescription]) VALUES (@AttachmentTypeID, @AttachmentTypeDescription)"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection, stTransaction)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Insert: Error inserting record to table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "UPDATE METHODS"

    ''' <summary>
    ''' Updates a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Sub Update(ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "UPDATE [xAttachmentType] SET [AttachmentTypeDescription] = @AttachmentTypeDescription WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sdcConnection As New SqlClient.SqlConnection(gConnectionString)
                sdcConnection.Open()
                Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, sdcConnection)
                    sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                    sccCommand.ExecuteNonQuery()
                End Using
                sdcConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">The <see cref="Long">Long</see> primary key for the record to be updated. <b><i>Required.</i></b></param>
    ''' <param name="aspParams">A list of SqlParameter objects.</param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Sub Update(ByVal lngAttachmentTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQLCommand As String
        Dim strSetList As New List(Of String)

        Try

            ' Build the set list for the update query.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strSetList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the complete SQL command string.
            strSQLCommand = "UPDATE [xAttachmentType] SET " & String.Join(", ", strSetList.ToArray()) & " WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Execute the SQL update command.
            Using sdcConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(gConnectionString)
                sdcConnection.Open()
                Using sccCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLCommand, sdcConnection)
                    sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                    sccCommand.Parameters.AddRange(aspParams)
                    sccCommand.ExecuteNonQuery()
                End Using
                sdcConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "UPDATE [xAttachmentType] SET [AttachmentTypeDescription] = @AttachmentTypeDescription WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">The <see cref="Long">Long</see> primary key for the record to be updated. <b><i>Required.</i></b></param>
    ''' <param name="aspParams">A list of SqlParameter objects.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQLCommand As String
        Dim strSetList As New List(Of String)

        Try

            ' Build the set list for the update query.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strSetList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the complete SQL command string.
            strSQLCommand = "UPDATE [xAttachmentType] SET " & String.Join(", ", strSetList.ToArray()) & " WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Execute the SQL update command.
            Using sccCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLCommand, scConnection)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.AddRange(aspParams)
                sccCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> value for the [AttachmentTypeID] field. <b><i>Primary Key.</i></b></param>
    ''' <param name="strAttachmentTypeDescription">A <see cref="String" /> value for the [AttachmentTypeDescription] field. <b><i>Required.</i></b></param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal stTransaction As SqlClient.SqlTransaction,
                             ByVal lngAttachmentTypeID As Long,
                             ByVal strAttachmentTypeDescription As String)

        Try
            Dim strSQLCommand As String = "UPDATE [xAttachmentType] SET [AttachmentTypeDescription] = @AttachmentTypeDescription WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sccCommand As New SqlClient.SqlCommand(strSQLCommand, scConnection, stTransaction)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.Add("@AttachmentTypeDescription", SqlDbType.NVarChar).Value = strAttachmentTypeDescription
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Update a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">The <see cref="Long">Long</see> primary key for the record to be updated. <b><i>Required.</i></b></param>
    ''' <param name="aspParams">A list of SqlParameter objects.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQLCommand As String
        Dim strSetList As New List(Of String)

        Try

            ' Build the set list for the update query.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    strSetList.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' Define the complete SQL command string.
            strSQLCommand = "UPDATE [xAttachmentType] SET " & String.Join(", ", strSetList.ToArray()) & " WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Execute the SQL update command.
            Using sccCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLCommand, scConnection, stTransaction)
                sccCommand.Parameters.Add("@AttachmentTypeID", SqlDbType.BigInt).Value = lngAttachmentTypeID
                sccCommand.Parameters.AddRange(aspParams)
                sccCommand.ExecuteNonQuery()
            End Using

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Update: Error updating record in table ""xAttachmentType"": " & ex.Message, ex)
        End Try
    End Sub

#End Region

#End Region

#Region "METHODS: READ"

#Region "GET METHODS"

    ''' <summary>
    ''' Receives a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table with the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataRow() As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' open connection
                sccCommand.Open()

                ' initialize sql command
                Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' initialize sql data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                        ' initialize a data table which will contain the data table to be returned
                        Using dtName As New DataTable("xAttachmentType")

                            ' populate dtName data table using Sql server data
                            sdaAdapter.Fill(dtName)
                            If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                        End Using
                    End Using
                End Using

                ' close connection
                sccCommand.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SQL DataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize SQL DataTable object using a `using block`...
                        Using dtDataTable As New DataTable("xAttachmentType")

                            ' Populate dtDataTable data table using Sql server data.
                            sdaAdapter.Fill(dtDataTable)
                            If dtDataTable.Rows.Count > 0 Then GetDataRow = dtDataTable.Rows(0)

                        End Using ' dtDataTable
                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SQL DataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize SQL DataTable object using a `using block`...
                        Using dtDataTable As New DataTable("xAttachmentType")

                            ' Populate dtDataTable data table using Sql server data.
                            sdaAdapter.Fill(dtDataTable)
                            If dtDataTable.Rows.Count > 0 Then GetDataRowLike = dtDataTable.Rows(0)

                        End Using ' dtDataTable
                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first </returns>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataRow(ByVal lngAttachmentTypeID As Long) As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' open connection
                sccCommand.Open()

                ' initialize sql command
                Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)
                    scmCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' initialize sql data adapter
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                        ' initialize a data table which will contain the data table to be returned
                        Using dtName As New DataTable("xAttachmentType")

                            ' populate dtName data table using Sql server data
                            sdaAdapter.Fill(dtName)
                            If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                        End Using
                    End Using
                End Using

                ' close connection
                sccCommand.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTable() As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTable = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTable)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTableSort = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTable = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTable)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTableSort = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTableLike = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTableLike)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTableLikeSort = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTableLikeSort)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTable(ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTable = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTable)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">A String containing <see cref="SqlClient.SqlParameter">the SQL Order By Clause</see> of your query.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataTable object
                        GetDataTableSort = New DataTable("xAttachmentType")

                        ' Populate GetDataTable data table using Sql server data.
                        sdaAdapter.Fill(GetDataTableSort)

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSet() As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSet = New DataSet

                        ' Populate GetDataSet data set using Sql server data.
                        sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSetSort = New DataSet

                        ' Populate GetDataSetSort data set using Sql server data.
                        sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSet = New DataSet

                        ' Populate GetDataSet data table using Sql server data table.
                        sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSetSort = New DataSet

                        ' Populate GetDataSet data table using Sql server data table.
                        sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSetLike = New DataSet

                        ' Populate GetDataSet data table using Sql server data table.
                        sdaAdapter.Fill(GetDataSetLike, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSetLikeSort = New DataSet

                        ' Populate GetDataSet data table using Sql server data table.
                        sdaAdapter.Fill(GetDataSetLikeSort, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSet(ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSet = New DataSet

                        ' Populate GetDataSet data table using Sql server data table.
                        sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetDataSetSort = New DataSet

                        ' Populate GetDataSetSort data set using Sql server data.
                        sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetRecord(ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetRecord = New DataSet

                        ' Populate GetRecord data set using Sql server data.
                        sdaAdapter.Fill(GetRecord, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing the specified records in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing the specified records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetRecord = New DataSet

                        ' Populate GetRecord data table using Sql server record.
                        sdaAdapter.Fill(GetRecord, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlConnection object using a `using block`...
            Using sccCommand As New SqlClient.SqlConnection(gConnectionString)

                ' Open connection.
                sccCommand.Open()

                ' Initialize SqlCommand object using a `using block`...
                Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, sccCommand)

                    ' Build the SqlCommand.Parameters collection.
                    smcCommand.Parameters.AddRange(aspParams)

                    ' Initialize SqlDataAdapter object using a `using block`...
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                        ' Initialize return DataSet object
                        GetRecordLike = New DataSet

                        ' Populate GetRecord data table using Sql server record.
                        sdaAdapter.Fill(GetRecordLike, "xAttachmentType")

                    End Using ' sdaAdapter
                End Using ' smcCommand
                sccCommand.Close()
            End Using ' sccCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Receives a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' initialize sql command
            Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' initialize sql data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' initialize a data table which will contain the data table to be returned
                    Using dtName As New DataTable("xAttachmentType")

                        ' populate dtName data table using Sql server data
                        sdaAdapter.Fill(dtName)
                        If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SQL DataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize SQL DataTable object using a `using block`...
                    Using dtDataTable As New DataTable("xAttachmentType")

                        ' Populate GetDataRow data table using Sql server data.
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then GetDataRow = dtDataTable.Rows(0)

                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If spParam.Value Is Nothing Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                    ElseIf TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SQL DataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize SQL DataTable object using a `using block`...
                    Using dtDataTable As New DataTable("xAttachmentType")

                        ' Populate GetDataRow data table using Sql server data.
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then GetDataRowLike = dtDataTable.Rows(0)

                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataRow">DataRow</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataRow">DataRow</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' initialize sql command
            Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)
                scmCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' initialize sql data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' initialize a data table which will contain the data table to be returned
                    Using dtName As New DataTable("xAttachmentType")

                        ' populate dtName data table using Sql server data
                        sdaAdapter.Fill(dtName)
                        If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableLike = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableLikeSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">A String containing <see cref="SqlClient.SqlParameter">the SQL Order By Clause</see> of your query.</param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data set using Sql server data.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetSort = New DataSet

                    ' Populate GetDataSetSort data set using Sql server data.
                    sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetSort = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetLike = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetLike, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetLikeSort = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetLikeSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetSort = New DataSet

                    ' Populate GetDataSetSort data set using Sql server data.
                    sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecord = New DataSet

                    ' Populate GetRecord data set using Sql server data.
                    sdaAdapter.Fill(GetRecord, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing the specified records in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing the specified records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecord = New DataSet

                    ' Populate GetRecord data table using Sql server record.
                    sdaAdapter.Fill(GetRecord, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecordLike = New DataSet

                    ' Populate GetRecord data table using Sql server record.
                    sdaAdapter.Fill(GetRecordLike, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

#Region "SqlConnection OUT SqlTransaction METHODS"

    ''' <summary>
    ''' Receives a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' initialize sql command
            Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' initialize sql data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' initialize a data table which will contain the data table to be returned
                    Using dtName As New DataTable("xAttachmentType")

                        ' populate dtName data table using Sql server data
                        sdaAdapter.Fill(dtName)
                        If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRow = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SQL DataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize SQL DataTable object using a `using block`...
                    Using dtDataTable As New DataTable("xAttachmentType")

                        ' Populate GetDataRow data table using Sql server data.
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then GetDataRow = dtDataTable.Rows(0)

                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        GetDataRowLike = Nothing

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If spParam.Value Is Nothing Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                    ElseIf TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SQL DataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize SQL DataTable object using a `using block`...
                    Using dtDataTable As New DataTable("xAttachmentType")

                        ' Populate GetDataRow data table using Sql server data.
                        sdaAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then GetDataRowLike = dtDataTable.Rows(0)

                    End Using ' dtDataTable
                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataRow">DataRow</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataRow">DataRow</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long) As System.Data.DataRow

        Dim drName As DataRow = Nothing

        Try
            Dim strSQLStatement As String
            ' build sql statement
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' initialize sql command
            Using scmCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)
                scmCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' initialize sql data adapter
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' initialize a data table which will contain the data table to be returned
                    Using dtName As New DataTable("xAttachmentType")

                        ' populate dtName data table using Sql server data
                        sdaAdapter.Fill(dtName)
                        If dtName.Rows.Count > 0 Then drName = dtName.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataRow: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        ' Return the fetched data.
        Return drName

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <returns><see cref="DataTable">DataTable</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As System.Data.DataTable

        Try
            Dim strSQLStatement As String

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableLike = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableLikeSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTable = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTable)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataTable">DataTable</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataTable">DataTable</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">A String containing <see cref="SqlClient.SqlParameter">the SQL Order By Clause</see> of your query.</param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long) As System.Data.DataTable

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataTable object
                    GetDataTableSort = New DataTable("xAttachmentType")

                    ' Populate GetDataTable data table using Sql server data.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataTable: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data set using Sql server data.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' <para />
    ''' 
    ''' This variant includes a strOrderBy parameter to specify what criteria to sort the returned data table by.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <returns><see cref="DataSet">DataSet</see> containing all records within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetSort = New DataSet

                    ' Populate GetDataSetSort data set using Sql server data.
                    sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing all records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="strOrderBy">
    ''' A String containing the Order By Clause for the SQL command.
    ''' </param>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetSort = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetLike = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetLike, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' Add the order by to strSQLStatement
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQLStatement &= " ORDER BY " & strOrderBy

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSetLikeSort = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSetLikeSort, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetDataSet = New DataSet

                    ' Populate GetDataSet data table using Sql server data table.
                    sdaAdapter.Fill(GetDataSet, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetDataSet: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Receives a <see cref="DataSet">DataSet</see> containing a specific record in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns><see cref="DataSet">DataSet</see> containing a specific record within the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long) As System.Data.DataSet

        Try
            Dim strSQLStatement As String
            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"

            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecord = New DataSet

                    ' Populate GetRecord data set using Sql server data.
                    sdaAdapter.Fill(GetRecord, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataSet">DataSet</see> containing the specified records in the <see cref="TABLE">xAttachmentType</see> table.
    ''' </summary>
    ''' <returns>A <see cref="DataSet">DataSet</see> containing the specified records from the <see cref="TABLE">xAttachmentType</see> table.</returns>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the search criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your WHERE clause, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf spParam.Value Is Nothing Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] IS NULL")
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(Array.FindAll(aspParams, Function(sp) sp.Value IsNot Nothing))

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecord = New DataSet

                    ' Populate GetRecord data table using Sql server record.
                    sdaAdapter.Fill(GetRecord, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        Try
            Dim strSQLStatement As String
            Dim strWhere As New List(Of String)

            ' Build the sql statement.
            strSQLStatement = "SELECT [AttachmentTypeID], [AttachmentTypeDescription] FROM [xAttachmentType]"

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If TypeOf spParam.Value Is String Then
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                    Else
                        strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                    End If
                End If
            Next
            If strWhere.Count > 0 Then strSQLStatement &= " WHERE " & Join(strWhere.ToArray, " AND ")
            ' Initialize SqlCommand object using a `using block`...
            Using smcCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)

                ' Build the SqlCommand.Parameters collection.
                smcCommand.Parameters.AddRange(aspParams)

                ' Initialize SqlDataAdapter object using a `using block`...
                Using sdaAdapter As New SqlClient.SqlDataAdapter(smcCommand)

                    ' Initialize return DataSet object
                    GetRecordLike = New DataSet

                    ' Populate GetRecord data table using Sql server record.
                    sdaAdapter.Fill(GetRecordLike, "xAttachmentType")

                End Using ' sdaAdapter
            End Using ' smcCommand
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.GetRecord: Error retrieving data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#End Region

#Region "METHODS: DELETE"

    ''' <summary>
    ''' Deletes a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    ''' <remarks>This method uses the <see cref="gConnectionString">default database connection string</see>.</remarks>
    Friend Shared Sub Delete(ByVal lngAttachmentTypeID As Long)

        Try
            Dim strSQLStatement As String = "DELETE FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sdcConnection As New SqlClient.SqlConnection(gConnectionString)
                sdcConnection.Open()
                Using sccCommand As New SqlClient.SqlCommand(strSQLStatement, sdcConnection)
                    sccCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)
                    sccCommand.ExecuteNonQuery()
                End Using
                sdcConnection.Close()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Delete: Error deleting data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAttachmentTypeID As Long)

        Try
            Dim strSQLStatement As String = "DELETE FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sccCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection)
                sccCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Delete: Error deleting data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes a record in the <see cref="TABLE">xAttachmentType</see> table using the configured database connection.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlClient.SqlConnection">SqlClient.SqlConnection</see> to be used for this operation.</param>
    ''' <param name="stTransaction">The <see cref="SqlClient.SqlTransaction">SqlClient.SqlTransaction</see> to be used for this operation.</param>
    ''' <param name="lngAttachmentTypeID">A <see cref="Long">Long</see> field value that would be <see cref="SqlClient.SqlParameter">included in the WHERE clause</see> of your query. <b><i>Primary Key.</i></b></param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAttachmentTypeID As Long)

        Try
            Dim strSQLStatement As String = "DELETE FROM [xAttachmentType] WHERE [AttachmentTypeID] = @AttachmentTypeID"
            Using sccCommand As New SqlClient.SqlCommand(strSQLStatement, scConnection, stTransaction)
                sccCommand.Parameters.AddWithValue("@AttachmentTypeID", lngAttachmentTypeID)
                sccCommand.ExecuteNonQuery()
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.Delete: Error deleting data from table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "METHODS: TABLE"

    ''' <summary>
    ''' Returns a <see cref="DataRow">DataRow</see> containing the first record in the <see cref="Data.DataTable">DataTable</see> that satisfies the filter criteria.
    ''' </summary>
    ''' <returns>A <see cref="DataRow">DataRow</see> containing the first record in the <see cref="Data.DataTable">DataTable</see> that satisfies the filter criteria.</returns>
    ''' <param name="dtTable">The <see cref="Data.DataTable">DataTable</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the filter criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your filter, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        Dim strFilterExpression As New List(Of String)

        Try
            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If spParam.Value Is Nothing Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " IS NULL")
                    ElseIf TypeOf spParam.Value Is String Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf spParam.Value Is Boolean Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                    ElseIf TypeOf spParam.Value Is DateTime Then
                        strFilterExpression.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                    ElseIf IsNumeric(spParam.Value) Then
                        strFilterExpression.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                    Else
                        Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                    End If
                End If
            Next

            ' Perform the requested select.
            Dim drFilterResults() As DataRow = dtTable.Select(String.Join(" AND ", strFilterExpression.ToArray))

            ' Check if a record is available in memory. If so, extract the
            ' first record (only the first record should satisfy the filter
            ' criteria, as we are selecting using a primary key).
            If drFilterResults Is Nothing OrElse drFilterResults.Length = 0 Then
                Return Nothing
            Else
                Return drFilterResults(0)
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.LookupDataRowFromTable: Error filtering data in table ""xAttachmentType"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns a <see cref="DataTable">DataTable</see> containing all records that satisfy the filter criteria.
    ''' </summary>
    ''' <returns>A <see cref="DataTable">DataTable</see> containing all records that satisfy the filter criteria.</returns>
    ''' <param name="dtTable">The <see cref="Data.DataTable">DataTable</see> to be used for this operation.</param>
    ''' <param name="aspParams">
    ''' A list of SqlParameter objects that represent the filter criteria.
    ''' 
    ''' To specify <see cref="System.DBNull">NULL</see> as part of your filter, provide an empty instance of SqlParameter with the parameter name and value set as nothing.<para />
    ''' 
    ''' Example: New SqlClient.SqlParameter("@Field", Nothing)
    ''' </param>
    Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        Dim strFilterExpression As New List(Of String)
        Dim dtResults As DataTable

        Try
            ' Initialize the table that will contain the results.
            dtResults = dtTable.Clone()

            ' Build the FilterExpression
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@"c) Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    If spParam.Value Is Nothing Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " IS NULL")
                    ElseIf TypeOf spParam.Value Is String Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, String).Replace("'", "''") & "'")
                    ElseIf TypeOf spParam.Value Is Boolean Then
                        strFilterExpression.Add(spParam.ParameterName.Substring(1) & " = '" & CType(spParam.Value, Boolean) & "'")
                    ElseIf TypeOf spParam.Value Is DateTime Then
                        strFilterExpression.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))
                    ElseIf IsNumeric(spParam.Value) Then
                        strFilterExpression.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))
                    Else
                        Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")
                    End If
                End If
            Next

            ' Perform the requested select.
            Dim drFilterResults() As DataRow = dtTable.Select(String.Join(" AND ", strFilterExpression.ToArray))

            ' Check if a record is available in memory. If so, extract the
            ' all records satisfying the filter criteria.
            If drFilterResults IsNot Nothing Then
                For Each drRecord As DataRow In drFilterResults
                    dtResults.ImportRow(drRecord)
                Next
            End If

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxAttachmentType.LookupDataTableFromTable: Error filtering data in table ""xAttachmentType"": " & ex.Message, ex)
        End Try

        Return dtResults

    End Function

#End Region

End Class
