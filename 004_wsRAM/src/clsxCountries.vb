#Region " Imports "

Imports System.Data.SqlClient

#End Region

#Region " xCountries Data Access Layer "

Friend NotInheritable Class clsxCountries


	#Region " INSERT "

	''' <summary>
	''' Adds a new record to the "xCountries" table and returns the identity value of the newly inserted record.
	''' </summary>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	''' <returns>The ID of the newly inserted record.</returns>
	Friend Shared Function Insert(ByVal strCountryName As String, ByVal strCountryCode As String) As Long
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryName, " & _
				"@CountryCode)"

		Const _GET_LAST_IDENTITY As String = _
				"SELECT @@Identity"

		Dim lngCountryID As Long
		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
					sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
					sqlCommand.ExecuteNonQuery()
				End Using
				Using sqlCommand As New SqlClient.SqlCommand(_GET_LAST_IDENTITY, sqlConnection)
					lngCountryID = CLng(sqlCommand.ExecuteScalar)
				End Using
				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

		Return lngCountryID

	End Function

	''' <summary>
	''' Adds a new record to the "xCountries" table using a specified ID.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Insert(ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryID], " & _
				"[CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryID, " & _
				"@CountryName, " & _
				"@CountryCode)"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
					sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
					sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Adds a new record to the "xCountries" table using a given connection and returns the identity value of the newly inserted record.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	''' <returns>The ID of the newly inserted record.</returns>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strCountryName As String, ByVal strCountryCode As String) As Long
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryName, " & _
				"@CountryCode)"

		Const _GET_LAST_IDENTITY As String = _
				"SELECT @@Identity"

		Dim lngCountryID As Long
		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
			Using sqlCommand As New SqlClient.SqlCommand(_GET_LAST_IDENTITY, scConnection)
				lngCountryID = CLng(sqlCommand.ExecuteScalar)
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

		Return lngCountryID

	End Function

	''' <summary>
	''' Adds a new record to the "xCountries" table using a given connection and a specified ID.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryID], " & _
				"[CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryID, " & _
				"@CountryName, " & _
				"@CountryCode)"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Adds a new record to the "xCountries" table using a given connection and transaction and returns the identity value of the newly inserted record.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	''' <returns>The ID of the newly inserted record.</returns>
	Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strCountryName As String, ByVal strCountryCode As String) As Long
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryName, " & _
				"@CountryCode)"

		Const _GET_LAST_IDENTITY As String = _
				"SELECT @@Identity"

		Dim lngCountryID As Long
		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
			Using sqlCommand As New SqlClient.SqlCommand(_GET_LAST_IDENTITY, scConnection, stTransaction)
				lngCountryID = CLng(sqlCommand.ExecuteScalar)
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

		Return lngCountryID

	End Function

	''' <summary>
	''' Adds a new record to the "xCountries" table using a given connection and transaction and a specified ID.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"INSERT INTO [xCountries] " & _
				"([CountryID], " & _
				"[CountryName], " & _
				"[CountryCode]) " & _
				"VALUES " & _
				"(@CountryID, " & _
				"@CountryName, " & _
				"@CountryCode)"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Insert: Error inserting record to table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	#End Region

	#Region " UPDATE "

	''' <summary>
	''' Modifies data in the "xCountries" table.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Update(ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"UPDATE [xCountries] SET " & _
				"[CountryName] = @CountryName, " & _
				"[CountryCode] = @CountryCode " & _
				"WHERE [CountryID] = @CountryID"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
					sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
					sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates data in the "xCountries" table.
	''' </summary>
	''' <param name="lngCountryID">The ID of the row to be updated in the "xCountries" table.</param>
	''' <param name="aspParams">One or more SqlParameter object to specify the columns to update and the values to update with.</param>
	Friend Shared Sub Update(ByVal lngCountryID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim lstNameValuePairs As New List(Of String)
		Dim _SQL As String

		' prepare name-value pairs of the SQL statement
		Try
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				Else
					lstNameValuePairs.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

				End If

			Next

			_SQL = _
					"UPDATE [xCountries] " & _
					"SET " & String.Join(", ", lstNameValuePairs.ToArray) & " " & _
					"WHERE [CountryID] = @CountryID"

			' connect to the database
			Using scConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				scConnection.Open()

				' execute the SQL statement
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
					sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID

					' add the specified parameters to the sql statement
					sqlCommand.Parameters.AddRange(aspParams)

					' run the command
					sqlCommand.ExecuteNonQuery()
				End Using

				scConnection.Close()
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Modifies data in the "xCountries" table using a given connection.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"UPDATE [xCountries] SET " & _
				"[CountryName] = @CountryName, " & _
				"[CountryCode] = @CountryCode " & _
				"WHERE [CountryID] = @CountryID"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates data in the "xCountries" table using a given connection.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">The ID of the row to be updated in the "xCountries" table.</param>
	''' <param name="aspParams">One or more SqlParameter object to specify the columns to update and the values to update with.</param>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal lngCountryID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim lstNameValuePairs As New List(Of String)
		Dim _SQL As String

		' prepare name-value pairs of the SQL statement
		Try
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				Else
					lstNameValuePairs.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

				End If

			Next

			_SQL = _
					"UPDATE [xCountries] " & _
					"SET " & String.Join(", ", lstNameValuePairs.ToArray) & " " & _
					"WHERE [CountryID] = @CountryID"

			' execute the SQL statement
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID

				' add the specified parameters to the sql statement
				sqlCommand.Parameters.AddRange(aspParams)

				' run the command
				sqlCommand.ExecuteNonQuery()
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Modifies data in the "xCountries" table using a given connection and transaction.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <param name="strCountryName">AllowDBNull = False ; Max length = 256 ; </param>
	''' <param name="strCountryCode">AllowDBNull = True ; Max length = 2 ; </param>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCountryID As Long, ByVal strCountryName As String, ByVal strCountryCode As String)
		Const _SQL As String = _
				"UPDATE [xCountries] SET " & _
				"[CountryName] = @CountryName, " & _
				"[CountryCode] = @CountryCode " & _
				"WHERE [CountryID] = @CountryID"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID
				sqlCommand.Parameters.Add("@CountryName", SqlDbType.NVarChar).Value = strCountryName
				sqlCommand.Parameters.Add("@CountryCode", SqlDbType.NVarChar).Value = If(strCountryCode Is Nothing, DBNull.Value, CObj(strCountryCode))
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Updates data in the "xCountries" table using a given connection and transaction.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">The ID of the row to be updated in the "xCountries" table.</param>
	''' <param name="aspParams">One or more SqlParameter object to specify the columns to update and the values to update with.</param>
	Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCountryID As Long, ByVal ParamArray aspParams() As SqlParameter)
		Dim lstNameValuePairs As New List(Of String)
		Dim _SQL As String

		' prepare name-value pairs of the SQL statement
		Try
			For Each spParam As SqlParameter In aspParams
				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				Else
					lstNameValuePairs.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

				End If

			Next

			_SQL = _
					"UPDATE [xCountries] " & _
					"SET " & String.Join(", ", lstNameValuePairs.ToArray) & " " & _
					"WHERE [CountryID] = @CountryID"

			' execute the SQL statement
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.Add("@CountryID", SqlDbType.BigInt).Value = lngCountryID

				' add the specified parameters to the sql statement
				sqlCommand.Parameters.AddRange(aspParams)

				' run the command
				sqlCommand.ExecuteNonQuery()
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Update: Error updating record in table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub
	
	#End Region

	#Region " SELECT Queries - Return DataRow "

	''' <summary>
	''' Gets the first record in the "xCountries" table.
	''' </summary>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	Friend Shared Function GetDataRow() As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
						Using DataTable As New DataTable("xCountries")
							sqlDataAdapter.Fill(DataTable)
							If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
						End Using
					End Using
				End Using
				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	Friend Shared Function GetDataRow( _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
						Using DataTable As New DataTable("xCountries")
							sqlDataAdapter.Fill(DataTable)
							If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
						End Using
					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering values.
	''' </summary>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.</remarks>
	Friend Shared Function GetDataRowLike( _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
						Using DataTable As New DataTable("xCountries")
							sqlDataAdapter.Fill(DataTable)
							If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
						End Using
					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets unique record from the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	Friend Shared Function GetDataRow( _
			ByVal lngCountryID As Long) As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
						Using DataTable As New DataTable("xCountries")
							sqlDataAdapter.Fill(DataTable)
							If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
						End Using
					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	#End Region

	#Region " SELECT Queries - Return DataTable "

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <returns>A DataTable containing all the records in the "xCountries" table.</returns>
	Friend Shared Function GetDataTable() As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)

					' open a DataReader to retrieve the record
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTable = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTable)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <returns>A DataTable containing all the records in the "xCountries" table, sorted using strOrderBy.</returns>
	''' <remarks>Does not support parameters.</remarks>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)

					' open a DataReader to retrieve the record
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTableSort = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTableSort)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataTable( _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTable = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTable)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTableSort = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTableSort)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.</remarks>
	Friend Shared Function GetDataTableLike( _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTableLike = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTableLike)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.</remarks>
	Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTableLikeSort = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTableLikeSort)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	Friend Shared Function GetDataTable( _
			ByVal lngCountryID As Long) As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTable = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTable)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal lngCountryID As Long) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the datatable
						GetDataTableSort = New DataTable("xCountries")
						sqlDataAdapter.Fill(GetDataTableSort)

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " SELECT Queries - Return DataSet "

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSet() As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)

					' open a DataReader to retrieve the record
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSet = New DataSet()
						sqlDataAdapter.Fill(GetDataSet, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String) As DataSet

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)

					' open a DataReader to retrieve the record
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSetSort = New DataSet()
						sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSet( _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSet = New DataSet()
						sqlDataAdapter.Fill(GetDataSet, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSetSort = New DataSet()
						sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering value.
	''' Wildcards assumed for string fields.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.</remarks>
	Friend Shared Function GetDataSetLike( _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSetLike = New DataSet()
						sqlDataAdapter.Fill(GetDataSetLike, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering value.
	''' Wildcards assumed for string fields.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.</remarks>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSetLikeSort = New DataSet()
						sqlDataAdapter.Fill(GetDataSetLikeSort, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSet( _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSet = New DataSet()
						sqlDataAdapter.Fill(GetDataSet, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal lngCountryID As Long) As DataSet

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetDataSetSort = New DataSet()
						sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetRecord( _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetRecord = New DataSet()
						sqlDataAdapter.Fill(GetRecord, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetRecord( _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetRecord = New DataSet()
						sqlDataAdapter.Fill(GetRecord, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	Friend Shared Function GetRecordLike( _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' connect to the database
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()

				' open a DataReader to retrieve the record
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddRange(aspParams)
					Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

						' fill the dataset
						GetRecordLike = New DataSet()
						sqlDataAdapter.Fill(GetRecordLike, "xCountries")

					End Using
				End Using

				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " SELECT Queries - Return DataRow - Using Connection "

	''' <summary>
	''' Gets the first record in the "xCountries" table.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection) As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering values.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRowLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets unique record from the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	#End Region

	#Region " SELECT Queries - Return DataTable - Using Connection "

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing all the records in the "xCountries" table.</returns>
	''' <remarks>Does not support parameters.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection ) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableLike = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableLike)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableLikeSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableLikeSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " SELECT Queries - Return DataSet - Using Connection "

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection) As DataSet

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering value.
	''' Wildcards assumed for string fields.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetLike = New DataSet()
					sqlDataAdapter.Fill(GetDataSetLike, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering value.
	''' Wildcards assumed for string fields.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetLikeSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetLikeSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataSet

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecord = New DataSet()
					sqlDataAdapter.Fill(GetRecord, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecord = New DataSet()
					sqlDataAdapter.Fill(GetRecord, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecordLike( _
			ByVal scConnection As SqlConnection, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecordLike = New DataSet()
					sqlDataAdapter.Fill(GetRecordLike, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " SELECT Queries - Return DataRow - Using Connection and Transaction "

	''' <summary>
	''' Gets the first record in the "xCountries" table.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets the first selected record from the "xCountries" table using the specified filtering values.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRowLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim drDataRow As DataRow = Nothing

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	''' <summary>
	''' Gets unique record from the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>The first DataRow. If no records are found, NULL is returned.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataRow( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngCountryID As Long) As DataRow
		Dim drDataRow As DataRow = Nothing

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)
					Using DataTable As New DataTable("xCountries")
						sqlDataAdapter.Fill(DataTable)
						If DataTable.Rows.Count > 0 Then drDataRow = DataTable.Rows(0)
					End Using
				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataRow: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

		Return drDataRow

	End Function

	#End Region

	#Region " SELECT Queries - Return DataTable - Using Connection and Transaction "

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all records in the "xCountries" table.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing all the records in the "xCountries" table.</returns>
	''' <remarks>Does not support parameters.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction ) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", "ORDER BY " & strOrderBy)

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableLike = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableLike)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataTable containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataTable

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableLikeSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableLikeSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTable( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngCountryID As Long) As DataTable

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTable = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTable)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves a unique record in the "xCountries" table using the specified filtering value.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataTable containing the unique record in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataTableSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngCountryID As Long) As DataTable

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the datatable
					GetDataTableSort = New DataTable("xCountries")
					sqlDataAdapter.Fill(GetDataTableSort)

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataTable: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " SELECT Queries - Return Dataset - Using Connection and Transaction "

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves all the records in the "xCountries" table as a DataSet.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <returns>A DataSet containing all the records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction) As DataSet

		Dim _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries]" & _
				If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)

				' open a DataReader to retrieve the record
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering parameters.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetLike = New DataSet()
					sqlDataAdapter.Fill(GetDataSetLike, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves selected records from the "xCountries" table using the specified filtering value.
	''' Wildcards assumed for string fields.
	''' </summary>
	''' <param name="strOrderBy">A valid ORDER BY clause (without the words 'ORDER BY') to sort the returned data.</param>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Assumes that only string fields will specify wildcards.
	''' Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSetLikeSort( _
			ByVal strOrderBy As String, _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			If Not String.IsNullOrWhiteSpace(strOrderBy) Then _SQL &= " ORDER BY " & strOrderBy

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSetLikeSort = New DataSet()
					sqlDataAdapter.Fill(GetDataSetLikeSort, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetDataSet( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetDataSet = New DataSet()
					sqlDataAdapter.Fill(GetDataSet, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetDataSet: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal lngCountryID As Long) As DataSet

		Const _SQL As String = _
				"SELECT " & _
				"[CountryID], " & _
				"[CountryName], " & _
				"[CountryCode] " & _
				"FROM [xCountries] " & _
				"WHERE [CountryID] = @CountryID"

		Try
			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecord = New DataSet()
					sqlDataAdapter.Fill(GetRecord, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecord( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecord = New DataSet()
					sqlDataAdapter.Fill(GetRecord, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Retrieves unique record from the "xCountries" table using the specified value.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="aspParams">One or more SqlParameter objects to specify a filter.</param>
	''' <returns>A DataSet containing the filtered records in the "xCountries" table.</returns>
	''' <remarks>Please note that the specified connection will remain open at the end of this procedure.</remarks>
	Friend Shared Function GetRecordLike( _
			ByVal scConnection As SqlConnection, _
			ByVal stTransaction As SqlTransaction, _
			ByVal ParamArray aspParams() As SqlParameter) As DataSet

		Try
			Dim _SQL As String
			Dim lstWhere As New List(Of String)

			' prepare base SQL statement
			_SQL = _
					"SELECT " & _
					"[CountryID], " & _
					"[CountryName], " & _
					"[CountryCode] " & _
					"FROM [xCountries]"

			' prepare WHERE clause of the SQL statement
			For Each pParam As SqlParameter In aspParams
				If Not pParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)

				ElseIf TypeOf pParam.Value Is String Then
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)

				Else
					lstWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)

				End If

			Next

			' append WHERE clause, if necessary
			If lstWhere.Count > 0 Then
				_SQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
			End If

			' open a DataReader to retrieve the record
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddRange(aspParams)
				Using sqlDataAdapter As New SqlClient.SqlDataAdapter(sqlCommand)

					' fill the dataset
					GetRecordLike = New DataSet()
					sqlDataAdapter.Fill(GetRecordLike, "xCountries")

				End Using
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.GetRecord: Error retrieving data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Function

	#End Region

	#Region " DELETE Queries "

	''' <summary>
	''' Deletes a record from the "xCountries" table by its primary key.
	''' </summary>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	Friend Shared Sub Delete(ByVal lngCountryID As Long)
		Const _SQL As String = _
			"DELETE FROM [xCountries] " & _
			"WHERE [CountryID] = @CountryID"

		Try
			Using sqlConnection As New System.Data.SqlClient.SqlConnection(gConnectionString)
				sqlConnection.Open()
				Using sqlCommand As New SqlClient.SqlCommand(_SQL, sqlConnection)
					sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
					sqlCommand.ExecuteNonQuery()
				End Using
				sqlConnection.Close()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Delete: Error deleting data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Deletes record(s) from the "xCountries" table by its primary key using a given connection.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal lngCountryID As Long)
		Const _SQL As String = _
			"DELETE FROM [xCountries] " & _
			"WHERE [CountryID] = @CountryID"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Delete: Error deleting data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	''' <summary>
	''' Deletes record(s) from the "xCountries" table by its primary key using a given connection and transaction.
	''' </summary>
	''' <param name="scConnection">Specifies the SqlConnection to use.</param>
	''' <param name="stTransaction">Specifies the SqlTransaction to use.</param>
	''' <param name="lngCountryID">AllowDBNull = False ; Numeric Precision = 19 ; Numeric Scale = 0 ; </param>
	Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngCountryID As Long)
		Const _SQL As String = _
			"DELETE FROM [xCountries] " & _
			"WHERE [CountryID] = @CountryID"

		Try
			Using sqlCommand As New SqlClient.SqlCommand(_SQL, scConnection, stTransaction)
				sqlCommand.Parameters.AddWithValue("@CountryID", lngCountryID)
				sqlCommand.ExecuteNonQuery()
			End Using
		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.Delete: Error deleting data from table ""xCountries"": " & ex.Message, ex)
		End Try

	End Sub

	#End Region

	#Region " LOOKUP Methods "

	''' <summary>
	''' Looks up a record in a given DataTable object and returns the first DataRow found.
	''' </summary>
	''' <param name="dtTable">Specifies the DataTable object to query.</param>
	''' <param name="aspParams">One or more parameters to specify a filter.</param>
	''' <returns>The first matching DataRow found in the specified DataTable or NULL if no records match.</returns>
	Friend Shared Function LookupDataRowFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		Dim lstWhere As New List(Of String)
		Dim aryDataRows() As DataRow = Nothing

		Try
			' build the filter
			For Each spParam As SqlParameter In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				ElseIf TypeOf spParam.Value Is String Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")

				ElseIf TypeOf spParam.Value Is Boolean Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")

				ElseIf TypeOf spParam.Value Is Date Then
					lstWhere.Add(String.Format(
							System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat,
							spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))

				ElseIf IsNumeric(spParam.Value) Then
					lstWhere.Add(String.Format(
							System.Globalization.CultureInfo.InvariantCulture.NumberFormat,
							spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))

				Else
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")

				End If

			Next

			' select the corresponding data row from the data table
			aryDataRows = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))

			If aryDataRows Is Nothing OrElse aryDataRows.Length = 0 Then
				Return Nothing

			Else
				Return aryDataRows(0)

			End If

		Catch exThreadAbort As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.LookupDataRowFromTable: Error filtering data in table ""xCountries"": " & ex.Message, ex)

		End Try

	End Function

	''' <summary>
	''' Looks up records in a given DataTable object and returns the DataRow objects found.
	''' </summary>
	''' <param name="dtTable">Specifies the DataTable object to query.</param>
	''' <param name="aspParams">One or more parameters to specify a filter.</param>
	''' <returns>All the matching DataRow objects found in the specified DataTable.</returns>
	Friend Shared Function LookupDataTableFromTable(ByVal dtTable As DataTable, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		Dim lstWhere As New List(Of String)
		Dim aryDataRows() As DataRow = Nothing
		Dim dtTableReturn As DataTable
		Dim spParam As SqlParameter
		Dim drImport As DataRow

		Try
			dtTableReturn = dtTable.Clone()

			' build the filter
			For Each spParam In aspParams

				If Not spParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

				ElseIf TypeOf spParam.Value Is String Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CStr(spParam.Value).Replace("'", "''") & "'")

				ElseIf TypeOf spParam.Value Is Boolean Then
					lstWhere.Add(spParam.ParameterName.Substring(1) & " = '" & CBool(spParam.Value) & "'")

				ElseIf TypeOf spParam.Value Is Date Then
					lstWhere.Add(String.Format(
							System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat,
							spParam.ParameterName.Substring(1) & " = #{0}#", spParam.Value))

				ElseIf IsNumeric(spParam.Value) Then
					lstWhere.Add(String.Format(
							System.Globalization.CultureInfo.InvariantCulture.NumberFormat,
							spParam.ParameterName.Substring(1) & " = {0}", spParam.Value))

				Else
					Throw New ApplicationException("Cannot select by data type '" & spParam.Value.GetType.ToString & "' on field [" & spParam.ParameterName.Substring(1) & "]")

				End If

			Next

			' select the corresponding data row from the data table
			aryDataRows = dtTable.Select(String.Join(" AND ", lstWhere.ToArray))

			If Not aryDataRows Is Nothing Then

				' now import all the matched rows to a different DataTable
				For Each drImport In aryDataRows
					dtTableReturn.ImportRow(drImport)
				Next

			End If

		Catch exThreadAbort As System.Threading.ThreadAbortException
				Throw
		Catch ex As Exception
			Throw New ApplicationException("clsxCountries.LookupDataTableFromTable: Error filtering data in table ""xCountries"": " & ex.Message, ex)

		End Try

		Return dtTableReturn

	End Function

	#End Region


End Class

#End Region
