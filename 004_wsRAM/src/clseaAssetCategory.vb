''' <summary>
''' Reads and writes rows of the eaAssetCategory table through ADO.NET SqlClient, and offers most
''' operations in three families. One family opens and disposes its own connection from
''' gConnectionString, one runs on a connection the caller supplies, and one also enlists a
''' transaction the caller supplies. Filtered queries take each SqlParameter's name, minus its
''' leading '@', as a bracketed column name, so callers choose columns by naming parameters after
''' them; the Like variants compare string values with LIKE instead of '='. Sort variants pass the
''' caller's text through OrderByClause, which rebuilds it from the four fixed column names before
''' it is appended to the SQL. Lookup functions filter a DataTable already in memory instead of
''' querying, and the later functions join inventory to category or look up an ID from a
''' description. Most methods rethrow failures as ApplicationException, with the method name and the
''' original as InnerException, and let ThreadAbortException pass through unwrapped.
''' </summary>
Friend NotInheritable Class clseaAssetCategory

#Region " INSERT (7)"

		Friend Shared Function Insert(ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String) As Long

			Dim lngReturnValue As Long

			Try

				' AssetCategoryID is left out of the column list so the server generates it. Any
				' column not listed, such as AssetCategoryGuid, which the Guid overload further
				' down writes, gets whatever the table defines for it.
				Const strSQL As String = "INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode)"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						' NVarChar is declared without a size, so SqlClient sizes the parameter
						' from the length of the value. The description goes through as given,
						' with no mapping of Nothing to DBNull.
						scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
						scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
						' Only the code gets this treatment: Nothing becomes DBNull, so the column
						' is written as SQL NULL, while an empty string is written as an empty
						' string.
						If strAssetCategoryCode Is Nothing Then
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
						Else
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
						End If

						' The insert has to finish before the identity query, because @@Identity
						' returns the last identity value produced in this session.
						scCommand.ExecuteNonQuery()

					End Using

					' Runs as a separate command on the same connection. Moving it to a new
					' connection, or placing it before the insert, would return a value unrelated
					' to this row.
					Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
						lngReturnValue = scCommand.ExecuteScalar
					End Using

					' Closing here covers only the success path; if an exception is thrown, the
					' enclosing Using still disposes the connection.
					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				' A thread abort is re-raised unchanged so that the general handler below does not
				' wrap it in an ApplicationException.
				Throw

			Catch objException As Exception
				' Every other failure, such as a SqlException or a failed conversion of the
				' identity value, is rethrown with the method and table named in the message and
				' the original kept as InnerException.
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return lngReturnValue

		End Function

		''' <summary>
		''' Inserts with a caller-chosen AssetCategoryID. The statement itself turns IDENTITY_INSERT
		''' ON for the table around the insert, on the fresh connection this overload opens.
		''' </summary>
		Friend Shared Sub Insert(ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

			Try

				' The three statements travel as one batch so that SET IDENTITY_INSERT applies to
				' the same session that runs the insert. SQL Server lets only one table per
				' session have IDENTITY_INSERT ON, and the trailing OFF returns the session to
				' server-assigned IDs. Given lngAssetCategoryID 500, the row is stored with ID 500
				' rather than the next generated value.
				Const strSQL As String = "SET IDENTITY_INSERT [eaAssetCategory] ON; INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryID], [AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode); SET IDENTITY_INSERT [eaAssetCategory] OFF"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						' BigInt holds the full range of a VB Long, so no narrowing happens
						' between the argument and the parameter.
						scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
						scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
						scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
						If strAssetCategoryCode Is Nothing Then
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
						Else
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
						End If

						' No identity query follows, since the caller already chose the ID and
						' this Sub returns nothing.
						scCommand.ExecuteNonQuery()

					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

		Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String) As Long

			Dim lngReturnValue As Long

			Try

				Const strSQL As String = "INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode)"

				' The command carries no transaction, so this overload fits a connection with no
				' pending local SqlTransaction. SqlClient refuses to run a command without the
				' transaction on a connection that has one; the transaction overloads cover that
				' case.
				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
					scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
					If strAssetCategoryCode Is Nothing Then
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
					End If

					scCommand.ExecuteNonQuery()

				End Using

				' The identity query reuses the caller's connection for the same session reason as
				' in the connection-less insert. Nothing here closes or disposes the connection.
				Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
					lngReturnValue = scCommand.ExecuteScalar
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return lngReturnValue

		End Function

		''' <summary>
		''' Writes a caller-chosen ID but, unlike the connection-less ID overload, does not switch
		''' IDENTITY_INSERT itself. When AssetCategoryID is an identity column, the caller must
		''' already have run SET IDENTITY_INSERT [eaAssetCategory] ON on this same connection and
		''' must turn it OFF afterwards; otherwise the server rejects the insert.
		''' </summary>
		Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

			Try

				Const strSQL As String = "INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryID], [AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode)"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
					scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
					scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
					If strAssetCategoryCode Is Nothing Then
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
					End If

					scCommand.ExecuteNonQuery()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

		''' <summary>
		''' Enlists both the insert and the identity query in stTransaction, so the new row becomes
		''' permanent only when the caller commits. The returned ID is known before that point;
		''' after a rollback, no row carries it.
		''' </summary>
		Friend Shared Function Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String) As Long

			Dim lngReturnValue As Long

			Try

				Const strSQL As String = "INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode)"

				' The transaction is passed to the command because SqlClient will not execute a
				' command on a connection with a pending transaction unless the command names that
				' transaction.
				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
					scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
					If strAssetCategoryCode Is Nothing Then
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
					End If

					scCommand.ExecuteNonQuery()

				End Using

				' The identity query needs the same transaction for the same reason; without it
				' SqlClient throws before the query runs.
				Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection, stTransaction)
					lngReturnValue = scCommand.ExecuteScalar
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return lngReturnValue

		End Function

		''' <summary>
		''' Writes an explicit ID inside the caller's transaction, again without touching
		''' IDENTITY_INSERT. If the column generates identities, the caller must have set
		''' IDENTITY_INSERT ON for this table on the connection beforehand.
		''' </summary>
		Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

			Try

				Const strSQL As String = "INSERT INTO [eaAssetCategory] " & _
					"([AssetCategoryID], [AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode]) " & _
					"VALUES (@AssetCategoryID, @AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode)"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
					scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
					scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
					If strAssetCategoryCode Is Nothing Then
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
					Else
						scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
					End If

					scCommand.ExecuteNonQuery()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

#End Region

#Region " UPDATE (8)"

		''' <summary>
		''' Overwrites all three data columns of the row that matches lngAssetCategoryID; a Nothing
		''' code clears the column to NULL. The affected-row count is not checked, so an ID that
		''' matches no row finishes without error and changes nothing.
		''' </summary>
		Friend Shared Sub Update(ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

			Try

				' Every column is listed each time, so a caller that wants to change one column
				' must pass the current values of the others. The ParamArray overload sets only
				' the columns the caller names.
				Const strSQL As String = "UPDATE [eaAssetCategory] SET " & _
					"[AssetCategoryDescription] = @AssetCategoryDescription, " & _
					"[AssetCategoryIsActive] = @AssetCategoryIsActive, " & _
					"[AssetCategoryCode] = @AssetCategoryCode " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
						scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
						scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
						If strAssetCategoryCode Is Nothing Then
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
						Else
							scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
						End If

						' ExecuteNonQuery's return value, the number of rows changed, is
						' discarded.
						scCommand.ExecuteNonQuery()

					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

        Friend Shared Sub Update(ByVal lngAssetCategoryID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

            Dim strSQL As String
            Dim lstFields As New List(Of String)

            Try

                For Each prmParam As SqlClient.SqlParameter In aspParams
                    ' Names without '@' are rejected before any SQL is built. The exception is
                    ' raised inside the Try, so the caller receives it wrapped under the Update
                    ' prefix.
                    If Not prmParam.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                    End If

                    ' TrimStart drops every leading '@' to form the bracketed column. The
                    ' placeholder keeps the full name, so it binds to the same parameter object
                    ' when the list is added to the command.
                    lstFields.Add("[" & prmParam.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
                Next

                ' The column list comes straight from parameter names, so each name must match a
                ' real column of the table or the server reports an invalid column. With no
                ' parameters the SET list is empty, the statement cannot be parsed, and the
                ' server's error comes back wrapped.
                strSQL = "UPDATE [eaAssetCategory] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetCategoryID] = @AssetCategoryID"

                Using scConnection As New SqlClient.SqlConnection(gConnectionString)

                    scConnection.Open()

                    Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                        ' The caller's parameters provide both the placeholders and their values,
                        ' so their SqlDbType, size and value are whatever the caller set on them;
                        ' only the key parameter is typed here.
                        scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
                        scCommand.Parameters.AddRange(aspParams)

                        scCommand.ExecuteNonQuery()

                    End Using

                    scConnection.Close()

                End Using

            Catch objException As System.Threading.ThreadAbortException
                Throw

            Catch objException As Exception
                Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

            End Try

        End Sub

        ''' <summary>
        ''' The same full-column update as the connection-less version, run on the caller's
        ''' connection. That connection must already be open, and it is left open.
        ''' </summary>
        Public Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

            Try

                Const strSQL As String = "UPDATE [eaAssetCategory] SET " & _
                    "[AssetCategoryDescription] = @AssetCategoryDescription, " & _
                    "[AssetCategoryIsActive] = @AssetCategoryIsActive, " & _
                    "[AssetCategoryCode] = @AssetCategoryCode " & _
                    "WHERE [AssetCategoryID] = @AssetCategoryID"

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
                    scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
                    scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
                    If strAssetCategoryCode Is Nothing Then
                        scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                    End If

                    scCommand.ExecuteNonQuery()

                End Using

            Catch objException As System.Threading.ThreadAbortException
                Throw

            Catch objException As Exception
                Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

            End Try

        End Sub

        ''' <summary>
        ''' Partial update on the caller's open connection. The SET list is built from parameter
        ''' names exactly as in the connection-less partial update, and the connection stays open
        ''' afterwards.
        ''' </summary>
        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

            Dim strSQL As String
            Dim lstFields As New List(Of String)

            Try

                For Each prmParam As SqlClient.SqlParameter In aspParams
                    If Not prmParam.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                    End If

                    lstFields.Add("[" & prmParam.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
                Next

                ' For parameters '@AssetCategoryDescription' and '@AssetCategoryIsActive', the
                ' statement reads SET [AssetCategoryDescription] = @AssetCategoryDescription,
                ' [AssetCategoryIsActive] = @AssetCategoryIsActive WHERE [AssetCategoryID] =
                ' @AssetCategoryID. The columns appear in the order the parameters were passed.
                strSQL = "UPDATE [eaAssetCategory] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetCategoryID] = @AssetCategoryID"

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

            Catch objException As System.Threading.ThreadAbortException
                Throw

            Catch objException As Exception
                Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

            End Try

        End Sub

        ''' <summary>
        ''' Full-column update inside the caller's transaction; the change becomes permanent only
        ''' when the caller commits stTransaction.
        ''' </summary>
        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long, ByVal strAssetCategoryDescription As String, ByVal blnAssetCategoryIsActive As Boolean, ByVal strAssetCategoryCode As String)

            Try

                Const strSQL As String = "UPDATE [eaAssetCategory] SET " & _
                    "[AssetCategoryDescription] = @AssetCategoryDescription, " & _
                    "[AssetCategoryIsActive] = @AssetCategoryIsActive, " & _
                    "[AssetCategoryCode] = @AssetCategoryCode " & _
                    "WHERE [AssetCategoryID] = @AssetCategoryID"

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
                    scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
                    scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
                    If strAssetCategoryCode Is Nothing Then
                        scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                    Else
                        scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                    End If

                    scCommand.ExecuteNonQuery()

                End Using

            Catch objException As System.Threading.ThreadAbortException
                Throw

            Catch objException As Exception
                Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

            End Try

        End Sub

        ''' <summary>
        ''' Partial update inside the caller's transaction. The SQL is built before the command is
        ''' created, so a failed name check throws before anything reaches the server and leaves the
        ''' transaction's work as it was.
        ''' </summary>
        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

            Dim strSQL As String
            Dim lstFields As New List(Of String)

            Try

                For Each prmParam As SqlClient.SqlParameter In aspParams
                    If Not prmParam.ParameterName.StartsWith("@") Then
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
                    End If

                    lstFields.Add("[" & prmParam.ParameterName.TrimStart(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
                Next

                strSQL = "UPDATE [eaAssetCategory] SET " & String.Join(", ", lstFields.ToArray) & " WHERE [AssetCategoryID] = @AssetCategoryID"

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                    scCommand.Parameters.Add("@AssetCategoryID", SqlDbType.BigInt).Value = lngAssetCategoryID
                    ' AddRange attaches the caller's SqlParameter objects themselves, not copies,
                    ' to this command's collection.
                    scCommand.Parameters.AddRange(aspParams)

                    scCommand.ExecuteNonQuery()

                End Using

            Catch objException As System.Threading.ThreadAbortException
                Throw

            Catch objException As Exception
                Throw New System.ApplicationException("clseaAssetCategory.Update: Error updating record in table ""eaAssetCategory"": " & objException.Message, objException)

            End Try

        End Sub

#End Region

#Region " SELECT (56)"

#Region " Select DataRow (2)"

		''' <summary>
		''' Returns the first row of an unfiltered, unsorted read, or Nothing when the table is
		''' empty. With no ORDER BY, the server decides which row comes first, and every row is
		''' still transferred into the DataTable before one is picked.
		''' </summary>
		Friend Shared Function GetDataRow() As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							Using dtDataTable As New DataTable("eaAssetCategory")

								daDataAdapter.Fill(dtDataTable)

								' The count check keeps Rows(0) from throwing on an empty result;
								' in that case the initial Nothing is returned.
								If dtDataTable.Rows.Count > 0 Then
									drReturnRow = dtDataTable.Rows(0)
								End If

							End Using
						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				' Starting from the base text means the unfiltered case runs the same SELECT as
				' the parameterless overload.
				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					' Trim strips '@' from both ends of the name to form the column. The
					' placeholder keeps the full parameter name, so it binds to the same object.
					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				' With no parameters, no WHERE is added and the first row of the whole table is
				' returned.
				If lstWhere.Count > 0 Then
					' Join here is the Visual Basic runtime's Strings.Join, which puts " AND "
					' between the conditions.
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						' Values go to the server as parameters. A DBNull value produces [Column]
						' = NULL, which under the default ANSI_NULLS setting matches no row.
						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							Using dtDataTable As New DataTable("eaAssetCategory")

								daDataAdapter.Fill(dtDataTable)

								If dtDataTable.Rows.Count > 0 Then
									drReturnRow = dtDataTable.Rows(0)
								End If

							End Using
						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Works like GetDataRow with parameters, except that string values are compared with LIKE.
		''' The caller supplies any wildcards: "%Tool%" matches descriptions containing Tool, while
		''' "Tool" alone acts as equality. The first matching row, or Nothing, is returned.
		''' </summary>
		Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					' The test is on the runtime type of Value: a String gets LIKE, while DBNull,
					' numbers, Booleans and SqlString values fall through to '='.
					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							Using dtDataTable As New DataTable("eaAssetCategory")

								daDataAdapter.Fill(dtDataTable)

								If dtDataTable.Rows.Count > 0 Then
									drReturnRow = dtDataTable.Rows(0)
								End If

							End Using
						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Looks up one row by its ID and returns Nothing when no row has it.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal lngAssetCategoryID As Long) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						' AddWithValue infers BigInt from the Long argument, which matches the
						' explicit BigInt used by the insert and update methods.
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							Using dtDataTable As New DataTable("eaAssetCategory")

								daDataAdapter.Fill(dtDataTable)

								If dtDataTable.Rows.Count > 0 Then
									drReturnRow = dtDataTable.Rows(0)
								End If

							End Using
						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

#End Region

#Region " Select DataTable (10)"

		''' <summary>
		''' Returns every row of the table in a new DataTable named eaAssetCategory. When the table
		''' is empty, Fill still adds the four columns, so on success the result is a table with no
		''' rows rather than Nothing.
		''' </summary>
		Friend Shared Function GetDataTable() As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							' The DataTable is created here rather than in a Using because it
							' passes to the caller on return.
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Returns all rows sorted by strOrderBy, a comma-separated list of column names, each
		''' optionally followed by ASC or DESC. OrderByClause rejects anything else, and because it
		''' runs inside this Try, the caller sees its error wrapped. For example, "Name DESC" yields
		''' an ApplicationException whose inner message is "Invalid sort column: Name".
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

			Dim dtReturnTable As DataTable

			Try

				' The text is built at run time, so this is Dim rather than Const. The ORDER BY
				' part is the clause OrderByClause rebuilt, not the caller's string.
				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Returns every row that matches all parameters by equality. The WHERE is built the same
		''' way as in the filtered GetDataRow, but all matches are kept, not just the first.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Filters by equality and then sorts. strOrderBy comes first in the argument list because
		''' the ParamArray has to be last.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				' ORDER BY is appended after the optional WHERE, as SQL requires; with no
				' parameters the whole table comes back sorted.
				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Table form of the LIKE filter: string parameters use LIKE with wildcards the caller
		''' supplies, all others use '=', and every matching row is returned.
		''' </summary>
		Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Returns a DataTable holding the rows with the given ID, with zero rows when there are
		''' none, so callers test Rows.Count rather than Nothing.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Adds a sort to the single-ID read; the sort changes the result only when more than one
		''' row carries the ID.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dtReturnTable = New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtReturnTable)

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

#End Region

#Region " Select DataSet (14)"

		''' <summary>
		''' Returns the whole table inside a new DataSet. Fill creates a DataTable named
		''' eaAssetCategory in it, so callers reach the rows through Tables("eaAssetCategory") or
		''' Tables(0).
		''' </summary>
		Friend Shared Function GetDataSet() As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' DataSet form of the sorted full read; the sort text passes through OrderByClause exactly
		''' as in the DataTable version.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' DataSet form of the equality filter; with no parameters there is no WHERE and the whole
		''' table is read.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality filter plus sort, returned in a DataSet holding one table named
		''' eaAssetCategory.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' DataSet form of the LIKE filter; only String values switch to LIKE.
		''' </summary>
		Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE filter plus sort in a DataSet, with the WHERE appended before the ORDER BY.
		''' </summary>
		Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Single-ID read in a DataSet; the table inside has no rows when the ID is absent.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Single-ID read sorted by the rebuilt ORDER BY and returned in a DataSet; an invalid sort
		''' text fails before the connection is opened.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Runs the same single-ID query as GetDataSet with an ID; only the method name in the
		''' error message differs.
		''' </summary>
		Friend Shared Function GetRecord(ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Returns the same equality-filtered DataSet as GetDataSet with parameters, with GetRecord
		''' in the error message.
		''' </summary>
		Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Returns the same LIKE-filtered DataSet as GetDataSetLike, reported as GetRecord on
		''' failure.
		''' </summary>
		Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

						scCommand.Parameters.AddRange(aspParams)

						Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
							dsReturnDataSet = New DataSet

							daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

						End Using
					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

#End Region

#Region " Select DataRow (3)"

		''' <summary>
		''' Reads through the caller's connection without opening or closing it here.
		''' SqlDataAdapter.Fill opens a closed connection for the fill and closes it again, and
		''' leaves an open one open, so the read works in either state.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Equality filter on the caller's connection, returning the first matching row or Nothing.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' LIKE filter on the caller's connection, returning the first match or Nothing.
		''' </summary>
		Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Single-ID row on the caller's connection. This command carries no transaction, so a
		''' connection with a pending transaction needs the transaction overload instead.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

#End Region

#Region " Select DataTable (10)"

		''' <summary>
		''' Reads the whole table through the caller's connection; the returned DataTable is new and
		''' belongs to the caller.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Here strOrderBy comes before the connection; the sorting rules are those of
		''' OrderByClause.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Equality-filtered table on the caller's connection. Fill opens the connection if it is
		''' closed and restores the state it found.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Equality filter and sort on the caller's connection; the WHERE is completed before the
		''' ORDER BY is appended.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' LIKE-filtered table on the caller's connection, with every matching row kept.
		''' </summary>
		Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' LIKE filter plus sort on the caller's connection. A sort error is thrown before the
		''' command is built, so nothing is sent to the server.
		''' </summary>
		Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Single-ID table on the caller's connection; zero rows when the ID is absent.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Single-ID table sorted by the rebuilt clause, read through the caller's connection.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

#End Region

#Region " Select DataSet (14)"

		''' <summary>
		''' Whole table as a DataSet over the caller's connection, which keeps whatever open or
		''' closed state it had.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Sorted whole-table DataSet on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality-filtered DataSet on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality filter with sort, as a DataSet on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE-filtered DataSet on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE filter with sort, as a DataSet on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Single-ID DataSet on the caller's connection; the table inside has no rows when the ID
		''' is absent.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Single-ID DataSet with a sort, on the caller's connection.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Same query as GetDataSet with a connection and an ID; GetRecord appears in the error
		''' message.
		''' </summary>
		Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality-filtered DataSet on the caller's connection, reported as GetRecord.
		''' </summary>
		Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE-filtered DataSet on the caller's connection, reported as GetRecord.
		''' </summary>
		Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

#End Region

#Region " Select DataRow (3)"

		''' <summary>
		''' Reads inside the caller's transaction, so rows that the same transaction inserted or
		''' changed earlier, for example through the transactional Insert, are visible here before
		''' commit. The connection must be open, since the transaction lives on it.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Filtered first row inside the transaction. The WHERE is built from parameter names as in
		''' the other filtered reads, and the transaction and the caller's parameters are both on
		''' the command before Fill runs.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' LIKE-filtered first row inside the caller's transaction, or Nothing when nothing
		''' matches.
		''' </summary>
		Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

		''' <summary>
		''' Single-ID row read inside the transaction, so it sees this transaction's own uncommitted
		''' update or insert of that ID.
		''' </summary>
		Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long) As DataRow

			Dim drReturnRow As DataRow = Nothing

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						Using dtDataTable As New DataTable("eaAssetCategory")

							daDataAdapter.Fill(dtDataTable)

							If dtDataTable.Rows.Count > 0 Then
								drReturnRow = dtDataTable.Rows(0)
							End If

						End Using
					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataRow: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return drReturnRow

		End Function

#End Region

#Region " Select DataTable (10)"

		''' <summary>
		''' Whole table read inside the caller's transaction.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Sorted whole-table read inside the transaction; the sort text is validated before the
		''' command is created.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Equality-filtered table inside the caller's transaction.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Equality filter with sort inside the transaction; the ParamArray comes last, after the
		''' connection and transaction.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' LIKE-filtered table inside the caller's transaction.
		''' </summary>
		Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' LIKE filter with sort inside the caller's transaction.
		''' </summary>
		Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Single-ID table inside the transaction; zero rows when the ID is absent.
		''' </summary>
		Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

		''' <summary>
		''' Single-ID table with a sort, inside the transaction.
		''' </summary>
		Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long) As DataTable

			Dim dtReturnTable As DataTable

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dtReturnTable = New DataTable("eaAssetCategory")

						daDataAdapter.Fill(dtReturnTable)

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataTable: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dtReturnTable

		End Function

#End Region

#Region " Select DataSet (14)"

		''' <summary>
		''' Whole table as a DataSet, read inside the caller's transaction.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Sorted whole-table DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Dim strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality-filtered DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality filter with sort, as a DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE-filtered DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE filter with sort, as a DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				strSQL &= " ORDER BY " & OrderByClause(strOrderBy)

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Single-ID DataSet inside the transaction.
		''' </summary>
		Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetDataSet: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Same query as the transactional GetDataSet with an ID, reported as GetRecord on failure.
		''' </summary>
		Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQL As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory] " & _
					"WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' Equality-filtered DataSet inside the transaction, reported as GetRecord.
		''' </summary>
		Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)

				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

		''' <summary>
		''' LIKE-filtered DataSet inside the transaction, reported as GetRecord.
		''' </summary>
		Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

			Dim dsReturnDataSet As DataSet

			Try

				Const strSQLBase As String = "SELECT " & _
					"[AssetCategoryID], " & _
					"[AssetCategoryDescription], " & _
					"[AssetCategoryIsActive], " & _
					"[AssetCategoryCode] " & _
					"FROM [eaAssetCategory]"

				Dim strSQLWhere As String
				Dim prmParam As SqlClient.SqlParameter
				Dim lstWhere As New List(Of String)
				Dim strSQL As String

				strSQL = strSQLBase

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)
					End If

					If TypeOf prmParam.Value Is String Then
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & prmParam.ParameterName)
					Else
						lstWhere.Add("[" & prmParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & prmParam.ParameterName)
					End If
				Next

				If lstWhere.Count > 0 Then
					strSQLWhere = " WHERE " & Join(lstWhere.ToArray, " AND ")
					strSQL &= strSQLWhere
				End If

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

					scCommand.Parameters.AddRange(aspParams)

					Using daDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
						dsReturnDataSet = New DataSet

						daDataAdapter.Fill(dsReturnDataSet, "eaAssetCategory")

					End Using
				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.GetRecord: Error retrieving data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

			Return dsReturnDataSet

		End Function

#End Region

#End Region

#Region " DELETE (2)"

		''' <summary>
		''' Removes the row with the given ID. The affected count is not checked, so deleting an
		''' absent ID ends normally. Any constraint the server enforces on the row, such as a
		''' reference from eaAssetType, surfaces as the wrapped exception.
		''' </summary>
		Friend Shared Sub Delete(ByVal lngAssetCategoryID As Long)

			Try

				Const strSQL As String = "DELETE FROM [eaAssetCategory] WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scConnection As New SqlClient.SqlConnection(gConnectionString)

					scConnection.Open()

					Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
						scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

						scCommand.ExecuteNonQuery()

					End Using

					scConnection.Close()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Delete: Error deleting data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

		''' <summary>
		''' Delete on the caller's connection, which must already be open because ExecuteNonQuery
		''' does not open it, and which stays open.
		''' </summary>
		Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal lngAssetCategoryID As Long)

			Try

				Const strSQL As String = "DELETE FROM [eaAssetCategory] WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					scCommand.ExecuteNonQuery()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Delete: Error deleting data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

		''' <summary>
		''' Delete inside the caller's transaction; a rollback by the caller restores the row.
		''' </summary>
		Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngAssetCategoryID As Long)

			Try

				Const strSQL As String = "DELETE FROM [eaAssetCategory] WHERE [AssetCategoryID] = @AssetCategoryID"

				Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
					scCommand.Parameters.AddWithValue("@AssetCategoryID", lngAssetCategoryID)

					scCommand.ExecuteNonQuery()

				End Using

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.Delete: Error deleting data from table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Sub

#End Region

#Region " LOOKUP (3)"

		''' <summary>
		''' Filters a DataTable already in memory with DataTable.Select instead of querying the
		''' server. Each parameter becomes one expression term, with the column name taken as the
		''' parameter name minus its first character, and the terms are joined with AND. Returns the
		''' first matching row, or Nothing.
		''' </summary>
		Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

			Dim lstFilters As New List(Of String)

			Try

				Dim prmParam As SqlClient.SqlParameter

				For Each prmParam In aspParams
					' A name without '@' is caught here before Substring(1) would drop a real
					' first letter of the column name.
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)

					ElseIf TypeOf prmParam.Value Is String Then
						' Strings become quoted literals with single quotes doubled, so a code
						' O'Neil yields AssetCategoryCode = 'O''Neil'. Select then compares with
						' '=', with no wildcard matching.
						lstFilters.Add(prmParam.ParameterName.Substring(1) & " = '" & CType(prmParam.Value, String).Replace("'", "''") & "'")

					ElseIf TypeOf prmParam.Value Is Boolean Then
						' Booleans are written as the quoted text True or False, for example
						' AssetCategoryIsActive = 'True', which the expression engine converts to
						' the column's Boolean type. This test comes before the numeric one, so a
						' Boolean never takes the numeric branch.
						lstFilters.Add(prmParam.ParameterName.Substring(1) & " = '" & CBool(prmParam.Value) & "'")

					ElseIf TypeOf prmParam.Value Is DateTime Then
						' Dates go inside # delimiters, formatted with the invariant culture as
						' month/day/year and then time, the form that DataTable expressions read
						' whatever the current culture is.
						lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, prmParam.ParameterName.Substring(1) & " = #{0}#", prmParam.Value))

					ElseIf IsNumeric(prmParam.Value) Then
						' Numbers use invariant formatting, so the decimal separator is always a
						' point (1.5 rather than 1,5), and an ID of 12 gives AssetCategoryID = 12.
						lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, prmParam.ParameterName.Substring(1) & " = {0}", prmParam.Value))

					Else
						' Any other value type is refused. DBNull lands here because IsNumeric is
						' False for it. A Nothing value also reaches this branch, where GetType
						' fails and the outer handler wraps the error.
						Throw New System.ApplicationException("Cannot select by data type '" & prmParam.Value.GetType.ToString & "' on field [" & prmParam.ParameterName.Substring(1) & "]")

					End If
				Next

				Dim drResults() As DataRow
				' With no parameters the filter string is empty and Select returns every row, so
				' the first row of the table is returned.
				drResults = dtTable.Select(String.Join(" AND ", lstFilters.ToArray()))

				If drResults Is Nothing OrElse drResults.Length = 0 Then
					Return Nothing
				End If

				' Returns the first element of Select's result. That row still belongs to dtTable,
				' so changes made to it show up in the caller's table.
				Return drResults(0)

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.LookupDataRowFromTable: Error filtering data in table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Function

		''' <summary>
		''' Applies the same in-memory filter as LookupDataRowFromTable, but returns every match in
		''' a new table and leaves dtTable unchanged.
		''' </summary>
		Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

			Dim lstFilters As New List(Of String)

			Try

				' Clone copies the columns and constraints of dtTable but none of its rows, which
				' gives an empty table of the same shape to import into.
				Dim dtResults As DataTable = dtTable.Clone()
				Dim prmParam As SqlClient.SqlParameter

				For Each prmParam In aspParams
					If Not prmParam.ParameterName.StartsWith("@") Then
						Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & prmParam.ParameterName)

					ElseIf TypeOf prmParam.Value Is String Then
						lstFilters.Add(prmParam.ParameterName.Substring(1) & " = '" & CType(prmParam.Value, String).Replace("'", "''") & "'")

					ElseIf TypeOf prmParam.Value Is Boolean Then
						lstFilters.Add(prmParam.ParameterName.Substring(1) & " = '" & CBool(prmParam.Value) & "'")

					ElseIf TypeOf prmParam.Value Is DateTime Then
						lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat, prmParam.ParameterName.Substring(1) & " = #{0}#", prmParam.Value))

					ElseIf IsNumeric(prmParam.Value) Then
						lstFilters.Add(String.Format(System.Globalization.CultureInfo.InvariantCulture.NumberFormat, prmParam.ParameterName.Substring(1) & " = {0}", prmParam.Value))

					Else
						Throw New System.ApplicationException("Cannot select by data type '" & prmParam.Value.GetType.ToString & "' on field [" & prmParam.ParameterName.Substring(1) & "]")

					End If
				Next

				Dim drResults() As DataRow
				' The filter is built exactly as in LookupDataRowFromTable; an empty parameter
				' list selects every row, so the result is a full copy.
				drResults = dtTable.Select(String.Join(" AND ", lstFilters.ToArray()))

				' Select returns an array, which may be empty; an empty array imports nothing, and
				' the empty clone is returned.
				If Not drResults Is Nothing Then
					Dim drRow As DataRow
					For Each drRow In drResults
						' ImportRow copies the values and row state into dtResults, so the
						' returned rows are separate from those in dtTable.
						dtResults.ImportRow(drRow)
					Next
				End If

				Return dtResults

			Catch objException As System.Threading.ThreadAbortException
				Throw

			Catch objException As Exception
				Throw New System.ApplicationException("clseaAssetCategory.LookupDataTableFromTable: Error filtering data in table ""eaAssetCategory"": " & objException.Message, objException)

			End Try

		End Function

#End Region

#Region " IDB Customizations and Functions (12)"

        ''' <summary>
        ''' Finds the category description of one inventory item by joining inventory to asset,
        ''' asset to asset type, and asset type to category. Returns an empty string when the item
        ''' is not found or any link in the chain is missing, since inner joins drop such rows.
        ''' </summary>
        Friend Shared Function GetCategory(ByVal lngInventoryID As Long) As String

            '** Init local vars
            Dim strReturn As String = ""
            Dim strSQL As String = ""

            '** Get the category description of a specific inventory item
            strSQL = "SELECT eaAssetCategory.AssetCategoryDescription " & _
                    "FROM eaAssetCategory " & _
                        "INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " & _
                        "INNER JOIN eaAsset ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID " & _
                        "INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID " & _
                    "WHERE (iInventory.InventoryID = @InventoryID)"

            '** Perform the sql query and read result set
            Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                '** Init command and open the connection
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
                ' The connection is opened after the command is built and before the reader runs;
                ' ExecuteReader needs it open.
                cnn.Open()

                '** Build the parameters
                cmd.Parameters.AddWithValue("@InventoryID", lngInventoryID).Value = lngInventoryID

                '** Create reader
                Dim drData As SqlClient.SqlDataReader = cmd.ExecuteReader

                '** Read response
                Do While drData.Read()
                    ' Each row read overwrites the result, so if the joins yield several rows, the
                    ' last one read wins. CStr of a NULL description throws InvalidCastException,
                    ' and with no Try here, that error and any SqlException reach the caller
                    ' unwrapped.
                    strReturn = CStr(drData("AssetCategoryDescription"))
                Loop

                '** Close the objects
                drData.Close()
                ' The reader is closed before the connection. If an exception skipped these lines,
                ' the Using would still dispose the connection.
                cnn.Close()

            End Using

            '** Return the value
            Return strReturn

        End Function

        ''' <summary>
        ''' Same lookup on a connection the caller supplies. It must already be open, because
        ''' ExecuteReader does not open it, and it is left open afterwards.
        ''' </summary>
        Friend Shared Function GetCategory(ByVal cnn As SqlClient.SqlConnection, ByVal lngInventoryID As Long) As String

            '** Init local vars
            Dim strReturn As String = ""
            Dim strSQL As String = ""

            '** Get the category description of a specific inventory item
            strSQL = "SELECT eaAssetCategory.AssetCategoryDescription " & _
                    "FROM eaAssetCategory " & _
                        "INNER JOIN eaAssetType ON eaAssetCategory.AssetCategoryID = eaAssetType.AssetCategoryID " & _
                        "INNER JOIN eaAsset ON eaAssetType.AssetTypeID = eaAsset.AssetTypeID " & _
                        "INNER JOIN iInventory ON eaAsset.AssetID = iInventory.AssetID " & _
                    "WHERE (iInventory.InventoryID = @InventoryID)"

            '** Init command
            Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)

            '** Build the parameters
            cmd.Parameters.AddWithValue("@InventoryID", lngInventoryID).Value = lngInventoryID

            '** Create reader
            Using drData As SqlClient.SqlDataReader = cmd.ExecuteReader

            '** Read response
            Do While drData.Read()
                ' As in the other overload, the last row read wins, and an empty string means no
                ' match.
                strReturn = CStr(drData("AssetCategoryDescription"))
            Loop

            '** Close the reader
            drData.Close()
            End Using

            '** Return the value
            Return strReturn

        End Function

        Friend Shared Function Insert(ByVal strAssetCategoryDescription As String,
                                      ByVal blnAssetCategoryIsActive As Boolean,
                                      ByVal strAssetCategoryCode As String,
                                      ByVal gAssetCategoryGuid As System.Guid) As Long

            Dim lngReturnValue As Long

            Try

                Const strSQL As String = "INSERT INTO [eaAssetCategory] " &
                    "([AssetCategoryDescription], [AssetCategoryIsActive], [AssetCategoryCode], [AssetCategoryGuid]) " &
                    "VALUES (@AssetCategoryDescription, @AssetCategoryIsActive, @AssetCategoryCode, @AssetCategoryGuid)"

                Using scConnection As New SqlClient.SqlConnection(gConnectionString)

                    scConnection.Open()

                    Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                        scCommand.Parameters.Add("@AssetCategoryDescription", SqlDbType.NVarChar).Value = strAssetCategoryDescription
                        scCommand.Parameters.Add("@AssetCategoryIsActive", SqlDbType.Bit).Value = blnAssetCategoryIsActive
                        If strAssetCategoryCode Is Nothing Then
                            scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = System.DBNull.Value
                        Else
                            scCommand.Parameters.Add("@AssetCategoryCode", SqlDbType.NVarChar).Value = strAssetCategoryCode
                        End If
                        ' UniqueIdentifier maps directly to System.Guid, so the value is stored
                        ' exactly as passed.
                        scCommand.Parameters.Add("@AssetCategoryGuid", SqlDbType.UniqueIdentifier).Value = gAssetCategoryGuid

                        scCommand.ExecuteNonQuery()

                    End Using

                    Using scCommand As New SqlClient.SqlCommand("SELECT @@Identity", scConnection)
                        lngReturnValue = scCommand.ExecuteScalar
                    End Using

                    scConnection.Close()

                End Using
            Catch objException As Exception
                ' This method has only the general handler, so a ThreadAbortException is wrapped
                ' here like any other exception.
                Throw New System.ApplicationException("clseaAssetCategory.Insert: Error inserting record to table ""eaAssetCategory"": " & objException.Message, objException)
            End Try

            Return lngReturnValue

        End Function

        ''' <summary>
        ''' Returns the ID of the category whose description equals strDescription, or 0 when none
        ''' matches, using the caller's open connection and leaving it open. Whether the comparison
        ''' ignores case depends on the column's collation on the server.
        ''' </summary>
        Friend Shared Function GetID(ByVal cnn As SqlClient.SqlConnection, ByVal strDescription As String) As Long

            '** Init local vars
            Dim lngReturn As Long = 0
            Dim strSQL As String = ""

            '** Get the ID of the category with this description
            strSQL = "SELECT AssetCategoryID " &
                "FROM eaAssetCategory " &
                "WHERE (AssetCategoryDescription = @AssetCategoryDescription)"

            '** Init command
            Using cmd As New SqlClient.SqlCommand(strSQL, cnn)

                '** Build the parameters
                cmd.Parameters.AddWithValue("@AssetCategoryDescription", strDescription).Value = strDescription

                '** Perform the sql query and read result set
                Dim drData As SqlClient.SqlDataReader = cmd.ExecuteReader

                '** Read response
                Do While drData.Read()
                    ' If several categories share the description, each row overwrites the result
                    ' and the last one read is returned; no ORDER BY decides which one that is.
                    lngReturn = CLng(drData("AssetCategoryID"))
                Loop

                '** Close the reader
                drData.Close()

            End Using

            '** Return the value
            Return lngReturn

        End Function

        ''' <summary>
        ''' Same description lookup on its own connection from
        ''' ApplicationVariables.gConnectionString, opened here and disposed by the Using.
        ''' </summary>
        Friend Shared Function GetID(ByVal strDescription As String) As Long

            '** Init local vars
            Dim lngReturn As Long = 0
            Dim strSQL As String = ""

            '** Get the ID of the category with this description
            strSQL = "SELECT AssetCategoryID " & _
                "FROM eaAssetCategory " & _
                "WHERE (AssetCategoryDescription = @AssetCategoryDescription)"

            '** Perform the sql query and read result set
            Using cnn As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)

                '** Init command and open the connection
                Dim cmd As New SqlClient.SqlCommand(strSQL, cnn)
                cnn.Open()

                '** Build the parameters
                cmd.Parameters.AddWithValue("@AssetCategoryDescription", strDescription).Value = strDescription

                '** Create reader
                Dim drData As SqlClient.SqlDataReader = cmd.ExecuteReader

                '** Read response
                Do While drData.Read()
                    ' There is no Try here either, so conversion and server errors propagate as
                    ' raised rather than as ApplicationException.
                    lngReturn = CLng(drData("AssetCategoryID"))
                Loop

                '** Close the objects
                drData.Close()
                cnn.Close()

            End Using

            '** Return the value
            Return lngReturn

        End Function

#End Region

		''' <summary>
		''' Turns the caller's sort text into an ORDER BY list built only from the four known column
		''' names, so the clause placed in the SQL is always rebuilt from fixed names rather than
		''' copied. For "eaAssetCategory.[AssetCategoryCode] desc, AssetCategoryID" it returns
		''' "[AssetCategoryCode] DESC, [AssetCategoryID]". Invalid input throws
		''' ApplicationException, which the calling select method wraps again.
		''' </summary>
		Private Shared Function OrderByClause(ByVal strOrderBy As String) As String

			' The allowed names. A returned term always uses the casing from this array, whatever
			' casing the caller typed.
			Dim astrColumns() As String = {"AssetCategoryID", "AssetCategoryDescription", "AssetCategoryIsActive", "AssetCategoryCode"}
			Dim lstTerms As New List(Of String)

			' Each comma-separated piece is one sort term. A Nothing strOrderBy fails here with a
			' NullReferenceException, and a trailing comma leaves an empty piece that the length
			' check rejects.
			For Each strTerm As String In strOrderBy.Split(New Char() {","c})
				' Splitting on spaces, tabs and line breaks, with empty entries removed, lets a
				' term like "  AssetCategoryID   DESC " reduce to exactly two parts.
				Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
				' A term must be a column alone or a column plus a direction. An empty string
				' gives zero parts and throws, as does "AssetCategoryID DESC NULLS", which has
				' three parts.
				If astrParts.Length = 0 OrElse astrParts.Length > 2 Then
					Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
				End If

				' Square brackets are removed anywhere in the name, so [AssetCategoryID] and
				' AssetCategoryID are treated alike.
				Dim strColumn As String = astrParts(0).Replace("[", "").Replace("]", "")
				' An optional table prefix, in any case, is accepted and stripped; any other
				' prefix stays on and then fails the name match.
				If strColumn.StartsWith("eaAssetCategory.", StringComparison.OrdinalIgnoreCase) Then
					strColumn = strColumn.Substring("eaAssetCategory.".Length)
				End If

				' Array.Find returns the matching entry from the fixed list, compared without
				' regard to case, or Nothing when the name is not one of the four.
				Dim strMatch As String = Array.Find(astrColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))
				If strMatch Is Nothing Then
					Throw New System.ApplicationException("Invalid sort column: " & astrParts(0))
				End If

				Dim strDirection As String = ""
				' A term with no direction word carries none, and the server's default ascending
				' order applies.
				If astrParts.Length = 2 Then
					If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
						strDirection = " ASC"
					ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
						strDirection = " DESC"
					Else
						Throw New System.ApplicationException("Invalid sort direction: " & astrParts(1))
					End If
				End If

				' The rebuilt term is always a bracketed known name plus an optional ASC or DESC.
				lstTerms.Add("[" & strMatch & "]" & strDirection)
			Next

			' Terms keep the caller's order, which sets sort priority: the first term sorts first,
			' and later terms break ties.
			Return String.Join(", ", lstTerms.ToArray)

		End Function

End Class
