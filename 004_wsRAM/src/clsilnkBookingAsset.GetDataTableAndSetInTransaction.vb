Imports System.Data.SqlClient

''' <summary>
''' Class to manage records in table "ilnkBookingAsset".
''' </summary>
Partial Friend NotInheritable Class clsilnkBookingAsset

#Region "Retrieve"

#Region "GetDataTable"

#Region "No Parameter"
	'unsorted
	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataTable containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataTable( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataTable

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				' The parameter name serves as both the column name and the placeholder. Without
				' "@", the condition would not refer to the parameter at all.
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' "@BookingID" gives "[BookingID] = @BookingID". The name is not checked against
				' the column list, so it must match a column of ilnkBookingAsset or the server
				' rejects the query. A DBNull.Value parameter compared with "=" matches no rows
				' under the default ANSI_NULLS setting.
				aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				' Conditions are joined with AND, e.g. "WHERE [BookingID] = @BookingID AND
				' [AssetID] = @AssetID". With no parameters there is no WHERE clause, and every
				' row is returned.
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			' Fill opens a closed connection and closes it again, and it leaves an open one open.
			' If the connection has a pending transaction, stTransaction must be that transaction
			' or SqlClient throws.
			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' A SqlParameter can belong to only one SqlParameterCollection, so the objects
				' passed in become tied to this command. Callers pass fresh parameter objects to
				' each call.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					' The function's own return variable is filled. When no rows match, the result
					' is an empty table named "ilnkBookingAsset", not Nothing.
					GetDataTable = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			' The abort is rethrown unchanged so that it is not hidden inside an
			' ApplicationException.
			Throw

		Catch ex As Exception
			' Every other failure, database errors included, is wrapped with the original kept as
			' InnerException, so callers only need to catch ApplicationException.
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table, sorted as specified.
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataTable containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataTableSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataTable

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				' The name must start with "@", because it is used both as the column name and as
				' the placeholder.
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' "@BookingID" becomes "[BookingID] = @BookingID". The name must match a real
				' column.
				aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				' The conditions are joined with AND. The ORDER BY text from CheckOrderBy is then
				' appended after this WHERE clause.
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			'append sort order
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameter objects become tied to this command, so each call needs fresh
				' ones.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "No Parameter - LIKE"
	'unsorted
	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataTable containing the records retrieved.</returns>
	Friend Shared Function GetDataTableLike( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataTable

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' Only String values get LIKE. The caller supplies any wildcards, and %, _ and [
				' inside the value act as pattern characters. Values of other types, DBNull
				' included, use "=".
				If TypeOf p.Value Is String Then
					' "@AssetID" with value "AB%" gives "[AssetID] LIKE @AssetID", which matches
					' every AssetID starting with "AB".
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & p.ParameterName)
				Else
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
				End If
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The same SqlParameter objects cannot be passed to a second call.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataTableLike = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTableLike)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table, sorted as specified.
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataTable containing the records retrieved.</returns>
	Friend Shared Function GetDataTableLikeSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataTable

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' String values get LIKE and all others get "=", the same rule as
				' GetDataTableLike. The caller supplies any wildcards.
				If TypeOf p.Value Is String Then
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & p.ParameterName)
				Else
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
				End If
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			'append sort order
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameter objects become tied to this command. Pass fresh ones on each call.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataTableLikeSort = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTableLikeSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "Single Parameter - ID"
	'select on declnkBookingAssetID
	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameter.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <param name="declnkBookingAssetID">Used to select records to be retrieved.</param>
	''' <returns>A DataTable containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataTable( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal declnkBookingAssetID As Decimal _
	) As DataTable

		Dim strSQL As String

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' AddWithValue infers SqlDbType.Decimal from the argument. An ID with no row gives
				' an empty table rather than an error.
				cmdSelect.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataTable = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTable)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function
	Friend Shared Overloads Function GetDataTableSort( _
	ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal declnkBookingAssetID As Decimal _
	) As DataTable

		Dim strSQL As String

		Try
			' The sort applies only to the rows already limited to this ID. An invalid sort
			' instruction ends as an ApplicationException.
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID" & " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The Decimal type is inferred from the argument, as in the unsorted overload.
				cmdSelect.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataTableSort = New DataTable("ilnkBookingAsset")
					adpData.Fill(GetDataTableSort)
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataTable: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#End Region

#Region "GetDataSet"

#Region "No Parameter"
	'no parameters, unordered
	''' <summary>
	''' Gets all records from the "ilnkBookingAsset" table.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction _
	) As DataSet

		Dim strSQL As String

		Try
			' There is no WHERE clause, so the whole table is loaded into memory.
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSet = New DataSet
					' The DataTable inside the DataSet is named "ilnkBookingAsset", and callers
					' look it up by that name.
					adpData.Fill(GetDataSet, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Gets all records from the "ilnkBookingAsset" table, sorted as specified.
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSetSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction _
	) As DataSet

		Dim strSQL As String

		Try
			' The sort instruction is checked against the column list before the query runs. An
			' invalid one ends as an ApplicationException.
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New DataSet
					' The result table is named "ilnkBookingAsset" inside the DataSet.
					adpData.Fill(GetDataSetSort, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "Multiple Parameter - Equal To"

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataSet

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				' A missing "@" is rejected, because the name doubles as column name and
				' placeholder.
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				' The conditions are ANDed. With no parameters, every row is returned.
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameter objects become tied to this command. Callers pass fresh ones on
				' each call.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSet = New DataSet
					' The result table is named "ilnkBookingAsset" inside the DataSet.
					adpData.Fill(GetDataSet, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters (and ordered as specified).
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSetSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataSet

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				' The conditions are ANDed, and ORDER BY is appended after the WHERE clause.
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			'append sort order
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSetSort = New DataSet
					adpData.Fill(GetDataSetSort, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "Multiple Parameter - LIKE"

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSetLike( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataSet

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' String values get LIKE and all others get "=". %, _ and [ inside a string value
				' act as pattern characters.
				If TypeOf p.Value Is String Then
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & p.ParameterName)
				Else
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
				End If
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' The parameter objects become tied to this command. Callers pass fresh ones on
				' each call.
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSetLike = New DataSet
					adpData.Fill(GetDataSetLike, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameters (and ordered as specified).
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSetLikeSort( _
	 ByVal strOrderBy As String, _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal ParamArray aspParams() As SqlParameter _
	) As DataSet

		Dim strSQL As String
		Dim p As SqlParameter
		Dim aConditions As New List(Of String)

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset]"

			'generate WHERE clause based on provided parameters
			For Each p In aspParams
				If p.ParameterName.StartsWith("@") = False Then _
				 Throw New ApplicationException( _
				  "Parameter name missing leading '@'. Parameter: " & p.ParameterName)
				' String values get LIKE and all others get "=", as in GetDataSetLike.
				If TypeOf p.Value Is String Then
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & p.ParameterName)
				Else
					aConditions.Add("[" & p.ParameterName.Trim(New Char() {"@"c}) & "] = " & p.ParameterName)
				End If
			Next

			'if any conditions were added
			If aConditions.Count > 0 Then 'append WHERE clause
				strSQL &= " WHERE " & Join(aConditions.ToArray, " AND ")
			End If

			'append sort order
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddRange(aspParams)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSetLikeSort = New DataSet
					adpData.Fill(GetDataSetLikeSort, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#Region "Single Parameter - ID"
	'select on declnkBookingAssetID
	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameter.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <param name="declnkBookingAssetID">Used to select records to be retrieved.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetDataSet( _
	 ByVal scConnection As SqlConnection, _
	 ByVal stTransaction As SqlTransaction, _
	 ByVal declnkBookingAssetID As Decimal _
	) As DataSet

		Dim strSQL As String

		Try
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				' An ID with no row gives a DataSet whose "ilnkBookingAsset" table is empty.
				cmdSelect.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetDataSet = New DataSet
					adpData.Fill(GetDataSet, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetDataSet: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#End Region

#Region "GetRecord"

	''' <summary>
	''' Gets records from the "ilnkBookingAsset" table based on the supplied parameter.
	''' </summary>
	''' <param name="scConnection">SQL connection used to retrieve the data.</param>
	''' <param name="stTransaction">SQL transaction to be used.  Set to <b>Nothing</b>
	''' if transaction is not required.</param>
	''' <param name="declnkBookingAssetID">Used to select records to be retrieved.</param>
	''' <returns>A DataSet containing the records retrieved.</returns>
	Friend Shared Overloads Function GetRecord( _
		ByVal scConnection As SqlConnection, _
		ByVal stTransaction As SqlTransaction, _
		ByVal declnkBookingAssetID As Decimal _
	) As DataSet

		Dim strSQL As String

		Try
			' This is the same query as GetDataSet by ID. The result is a DataSet whose
			' "ilnkBookingAsset" table is empty when the ID has no row.
			strSQL = "SELECT [lnkBookingAssetID], [AssetInventoryID], [LocationID], [BookingID], [lnkBookingAssetIsActive], [lnkBookingAssetQty], [lnkBookingAssetEnteredBy], [lnkBookingAssetIsConsumable], [lnkBookingReturnQty], [lnkBookingIsCheckedOut], [lnkBookingCheckedOutQty], [InventoryID], [AssetID] FROM [ilnkBookingAsset] WHERE [lnkBookingAssetID] = @lnkBookingAssetID"

			Using cmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
				cmdSelect.Parameters.AddWithValue("@lnkBookingAssetID", declnkBookingAssetID)

				Using adpData As New SqlDataAdapter(cmdSelect)
					GetRecord = New DataSet
					adpData.Fill(GetRecord, "ilnkBookingAsset")
				End Using
			End Using

		Catch ex As System.Threading.ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException( _
			 "clsilnkBookingAsset.GetRecord: Error retrieving data from table ""ilnkBookingAsset"": " & ex.Message, ex)
		End Try

	End Function

#End Region

#End Region

	''' <summary>
	''' Checks that a sort instruction only names columns of the "ilnkBookingAsset" table,
	''' each optionally followed by ASC or DESC.
	''' </summary>
	''' <param name="strOrderBy">Sort instruction.</param>
	''' <returns>The sort instruction, unchanged.</returns>
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String

		' These names must stay in step with the SELECT lists above. An integer item is taken by
		' SQL Server as a position in that list, so "2 DESC" sorts by AssetInventoryID,
		' descending.
		Dim astrColumns() As String = {"lnkBookingAssetID", "AssetInventoryID", "LocationID", "BookingID", "lnkBookingAssetIsActive", "lnkBookingAssetQty", "lnkBookingAssetEnteredBy", "lnkBookingAssetIsConsumable", "lnkBookingReturnQty", "lnkBookingIsCheckedOut", "lnkBookingCheckedOutQty", "InventoryID", "AssetID"}
		Dim strItem As String
		Dim astrWords() As String
		Dim strColumn As String
		Dim intOrdinal As Integer

		' Nothing is treated as an empty instruction. An empty instruction then fails below,
		' because its only item has no words, so callers that want no sorting use the unsorted
		' overloads.
		If strOrderBy Is Nothing Then strOrderBy = ""

		' Each comma-separated item is checked on its own. A trailing comma, as in "BookingID,",
		' yields an empty item and is rejected.
		For Each strItem In strOrderBy.Split(","c)
			' Splitting on spaces, tabs and line breaks limits an item to a column plus a
			' direction, e.g. "[BookingID] desc". A third word or an expression is rejected.
			astrWords = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			If astrWords.Length = 0 OrElse astrWords.Length > 2 Then
				' Every ArgumentException from this function is raised inside a caller's Try
				' block. It therefore reaches that caller's callers wrapped in an
				' ApplicationException, with this exception as InnerException.
				Throw New ArgumentException("Invalid sort instruction: " & strOrderBy)
			End If

			strColumn = astrWords(0)
			' One pair of square brackets is stripped so that "[BookingID]" matches the list. "[]"
			' keeps its brackets and is rejected.
			If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If

			' Column names match regardless of case. Integer.TryParse accepts any integer text,
			' including "0" or a signed value, and a position outside the select list is left for
			' SQL Server to reject.
			If Not astrColumns.Contains(strColumn, StringComparer.OrdinalIgnoreCase) AndAlso _
			 Not Integer.TryParse(strColumn, intOrdinal) Then
				Throw New ArgumentException("Invalid sort instruction: " & strOrderBy)
			End If

			' Only ASC or DESC, in any case, may follow the column.
			If astrWords.Length = 2 AndAlso _
			 Not (String.Equals(astrWords(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse _
			  String.Equals(astrWords(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
				Throw New ArgumentException("Invalid sort instruction: " & strOrderBy)
			End If
		Next

		' The caller's own text is returned rather than a rebuilt one, so exactly what was checked
		' is what gets appended after ORDER BY.
		Return strOrderBy

	End Function

End Class
