' Loads rows of the iInventory table into a caller's DataSet, always under the table name
' "iInventory", through overloads that differ in how rows are filtered, sorted and connected.
' Filters come from a single InventoryID or from SqlParameter objects whose names, without the
' '@', become column names in a WHERE clause joined with AND; the "Like" variants compare string
' values with LIKE instead of "=". Sort text never reaches the SQL as given, because CheckOrderBy
' rebuilds it from a fixed list of column names first. Overloads without a connection argument
' open and close their own from gConnectionString, while the others run on the caller's
' connection, and some also run inside the caller's transaction. Every failure other than a thread
' abort is rethrown as an ApplicationException that names the table and keeps the original as its
' inner exception.
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Threading

Partial Friend NotInheritable Class clsiInventory
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
        Try


            Dim strSQL As String
            Dim lspParam As System.Data.SqlClient.SqlParameter
            Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				' The parameter name serves as both the column name and the placeholder. Without
				' the '@' the text would not refer to the parameter, so the name is rejected here,
				' before any connection is opened.
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
				End If
				' Trim strips '@' from both ends, so "@LocationID" becomes "LocationID". The rest
				' of the name is used as given, so it must match a column of iInventory, or
				' execution fails and the error surfaces through the wrapper below.
				listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
			Next
			' With no parameters no WHERE clause is added, and every row of the table is loaded.
			If (listWhere.Count > 0) Then
				strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If

			' CheckOrderBy throws on a null, empty or unknown sort expression. That exception is
			' caught by the general handler below and wrapped like any database error.
			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			' The Using block disposes the connection even when Fill throws. The explicit Close
			' further down only runs on the success path.
			Using scDBConnection As New SqlClient.SqlConnection(gConnectionString)

				scDBConnection.Open()


				Using scDBCmd As New SqlClient.SqlCommand(strSQL, scDBConnection)
					' The caller's own parameter objects are attached to this command. A
					' SqlParameter can sit in only one command's collection, so callers should
					' pass objects that are not already attached to another command.
					scDBCmd.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
						' Rows are added to the DataSet table "iInventory", which is created if it
						' is missing. Rows already in it are kept, so repeated calls accumulate
						' rows unless the table has a primary key that lets matching rows be
						' refreshed.
						sdaAdapter.Fill(dsDataSet, "iInventory")
					End Using
				End Using

				scDBConnection.Close()

			End Using

		Catch ex As ThreadAbortException
			' A thread abort is rethrown unchanged so it is not disguised as an
			' ApplicationException. This Catch must come before the general one, because VB uses
			' the first Catch whose type matches.
			Throw

		Catch ex As Exception
			' Every overload uses the same "clsiInventory.Fill" prefix, so the message does not
			' tell which overload failed. The inner exception carries the real cause.
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
                End If
                ' A parameter whose Value is Nothing or DBNull is not a String, so it gets "=".
                ' Under default SQL null semantics that comparison matches no rows, including rows
                ' where the column is NULL.
                If TypeOf lspParam.Value Is String Then
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & lspParam.ParameterName)
                Else
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
                End If
            Next
            If (listWhere.Count > 0) Then
                ' String.Concat produces the same text as the "&=" form used in the non-LIKE
                ' overloads.
                strSQL = String.Concat(New String() {strSQL, " WHERE ", Join(listWhere.ToArray, " AND ")})
            End If

            Using scDBConnection As New SqlClient.SqlConnection(gConnectionString)

				scDBConnection.Open()


				Using scDBCmd As New SqlClient.SqlCommand(strSQL, scDBConnection)
					scDBCmd.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
						sdaAdapter.Fill(dsDataSet, "iInventory")
					End Using
				End Using

				scDBConnection.Close()

			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Same filtering as FillLike, with a validated ORDER BY appended after the WHERE clause, or
	''' directly after FROM when no parameters are given.
	''' </summary>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
                End If
                If TypeOf lspParam.Value Is String Then
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & lspParam.ParameterName)
                Else
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
                End If
            Next
            If (listWhere.Count > 0) Then
                strSQL = String.Concat(New String() {strSQL, " WHERE ", Join(listWhere.ToArray, " AND ")})
            End If

            ' ORDER BY must come after WHERE in the statement, so it is appended only once the
            ' filter text is complete.
            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBConnection As New SqlClient.SqlConnection(gConnectionString)

				scDBConnection.Open()


				Using scDBCmd As New SqlClient.SqlCommand(strSQL, scDBConnection)
					scDBCmd.Parameters.AddRange(aspParams)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
						sdaAdapter.Fill(dsDataSet, "iInventory")
					End Using
				End Using

				scDBConnection.Close()

			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Loads the rows whose InventoryID equals the given value, using a fixed, parameterized
	''' statement on a new connection.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal lngInventoryID As Long)
		Try


			Dim strSQL As String

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

			Using scDBConnection As New SqlClient.SqlConnection(gConnectionString)

				scDBConnection.Open()

				Using scDBCmd As New SqlClient.SqlCommand(strSQL, scDBConnection)
					' AddWithValue infers the SQL type from the VB Long, so @InventoryID is sent
					' as bigint.
					scDBCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
						sdaAdapter.Fill(dsDataSet, "iInventory")
					End Using
				End Using

				scDBConnection.Close()

			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' The ID filter normally selects few rows, so the sort only affects order when more than one
	''' row shares that InventoryID.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal lngInventoryID As Long)
		Try


			Dim strSQL As String

			' The ORDER BY is built into the statement text only after CheckOrderBy has validated
			' it.
			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBConnection As New SqlClient.SqlConnection(gConnectionString)

				scDBConnection.Open()

				Using scDBCmd As New SqlClient.SqlCommand(strSQL, scDBConnection)
					scDBCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
					Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
						sdaAdapter.Fill(dsDataSet, "iInventory")
					End Using
				End Using

				scDBConnection.Close()

			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Loads the whole table over the caller's connection, with no filter and no transaction.
	''' SqlClient refuses to run a command on a connection with a pending local transaction unless
	''' the command carries that transaction, so such callers need the overload that takes it.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection)
		Try


			Dim strSQL As String

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			' The connection is neither opened nor closed here. SqlDataAdapter.Fill opens a closed
			' connection for the call and closes it again, and leaves an already open one open.
			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Whole table over the caller's connection, sorted by a validated ORDER BY.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection)
		Try


			Dim strSQL As String


			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Equality filter from named parameters, as in the first FillSort, but run on the caller's
	''' connection with no sort.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
				End If
				listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
			Next
			If (listWhere.Count > 0) Then
				' Each condition is ANDed, so a row must match every parameter. Two parameters
				' with the same column name both apply to that column.
				strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Equality filter plus validated sort on the caller's connection. The clause order is WHERE,
	''' then ORDER BY.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
				End If
				listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
			Next
			If (listWhere.Count > 0) Then
				strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If

			strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' LIKE for string values and "=" for all others, run on the caller's connection with no sort.
	''' </summary>
	Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
                End If
                ' The choice between LIKE and "=" depends on the runtime type of Value, not on the
                ' parameter's declared SqlDbType.
                If TypeOf lspParam.Value Is String Then
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & lspParam.ParameterName)
                Else
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
                End If
            Next
            If (listWhere.Count > 0) Then
                strSQL = String.Concat(New String() {strSQL, " WHERE ", Join(listWhere.ToArray, " AND ")})
            End If

            Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' LIKE or equality filter with a validated sort on the caller's connection. This combines
	''' FillLike and FillSort.
	''' </summary>
	Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
                End If
                If TypeOf lspParam.Value Is String Then
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & lspParam.ParameterName)
                Else
                    listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
                End If
            Next
            If (listWhere.Count > 0) Then
                strSQL = String.Concat(New String() {strSQL, " WHERE ", Join(listWhere.ToArray, " AND ")})
            End If

            strSQL = strSQL & " ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub


	''' <summary>
	''' Single-ID load over the caller's connection. The caller owns the connection, and it is not
	''' closed here.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal lngInventoryID As Long)
		Try


			Dim strSQL As String

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID"

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Single-ID load with a validated sort, over the caller's connection.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal lngInventoryID As Long)
		Try


			Dim strSQL As String

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] WHERE [InventoryID] = @InventoryID ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection)
				scDBCmd.Parameters.AddWithValue("@InventoryID", lngInventoryID)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Whole-table load inside the caller's transaction. A read inside that transaction sees the
	''' transaction's own uncommitted changes.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
		Try


			Dim strSQL As String

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			' The transaction has to belong to scConnection; SqlClient rejects a command whose
			' transaction was started on a different connection.
			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Sorted whole-table load inside the caller's transaction.
	''' </summary>
	Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)
		Try


			Dim strSQL As String


			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory] ORDER BY " & CheckOrderBy(strOrderBy)

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Equality filter from named parameters, run on the caller's connection and transaction. No
	''' LIKE or sort variant takes a transaction.
	''' </summary>
	Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)
		Try


			Dim strSQL As String
			Dim lspParam As System.Data.SqlClient.SqlParameter
			Dim listWhere As New List(Of String)

			strSQL = "SELECT [InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] FROM [iInventory]"

			For Each lspParam In aspParams
				If Not lspParam.ParameterName.StartsWith("@") Then
					Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & lspParam.ParameterName)
				End If
				listWhere.Add("[" & lspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & lspParam.ParameterName)
			Next
			If (listWhere.Count > 0) Then
				strSQL &= " WHERE " & Join(listWhere.ToArray, " AND ")
			End If

			Using scDBCmd As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
				' As with the other parameter overloads, the caller's SqlParameter objects join
				' this command's collection.
				scDBCmd.Parameters.AddRange(aspParams)
				Using sdaAdapter As New SqlClient.SqlDataAdapter(scDBCmd)
					sdaAdapter.Fill(dsDataSet, "iInventory")
				End Using
			End Using

		Catch ex As ThreadAbortException
			Throw

		Catch ex As Exception
			Throw New ApplicationException("clsiInventory.Fill: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
		End Try
	End Sub

	''' <summary>
	''' Whitelist of sortable columns, matching the SELECT list. CheckOrderBy emits the spelling
	''' stored here, so a column added to the SELECT must also be added here before it can be used
	''' in a sort.
	''' </summary>
	Private Shared ReadOnly astrOrderColumns As String() = {"InventoryID", "InventoryMinStockQty", "InventoryMaxStockQty", "InventoryReorderStockQty", "InventoryPackedQty", "InventoryInStockQty", "AssetID", "InventoryUnit", "InventoryCost", "LocationID", "DepartmentID", "InventorySync"}

	''' <summary>
	''' Rebuilds a caller's sort text from whitelisted columns and ASC/DESC only. Example:
	''' "iInventory.[assetid] desc, LocationID" splits into "iInventory.[assetid] desc", which
	''' becomes "[AssetID] DESC", and "LocationID", which becomes "[LocationID]". The result is
	''' "[AssetID] DESC, [LocationID]".
	''' </summary>
	Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
		' Nothing is rejected outright. An empty string also fails below, because its single item
		' has no words.
		If strOrderBy Is Nothing Then
			Throw New ApplicationException("Invalid sort expression.")
		End If
		Dim listParts As New List(Of String)
		' Splitting on commas means a trailing or doubled comma, as in "AssetID,", leaves an empty
		' item, which the word-count check rejects.
		For Each strItem As String In strOrderBy.Split(","c)
			' Any run of spaces, tabs or line breaks separates words. Only a column, or a column
			' and a direction, is accepted, so "AssetID DESC X" throws.
			Dim astrWords() As String = strItem.Trim().Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
			If astrWords.Length < 1 OrElse astrWords.Length > 2 Then
				Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
			End If
			Dim strColumn As String = astrWords(0)
			' Only one table prefix is removed, matched without regard to case. A schema-qualified
			' form such as "[dbo].[iInventory].AssetID" keeps its prefix and then fails the
			' whitelist lookup.
			For Each strPrefix As String In New String() {"[iInventory].", "iInventory."}
				If strColumn.StartsWith(strPrefix, StringComparison.OrdinalIgnoreCase) Then
					strColumn = strColumn.Substring(strPrefix.Length)
					Exit For
				End If
			Next
			' A single pair of brackets is stripped only when something lies between them:
			' "[AssetID]" becomes "AssetID", while "[]" is left as it is and fails the lookup.
			If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then
				strColumn = strColumn.Substring(1, strColumn.Length - 2)
			End If
			Dim strName As String = strColumn
			' Matching ignores case, so "assetid" finds "AssetID". The index then supplies the
			' canonical spelling.
			Dim intIndex As Integer = Array.FindIndex(astrOrderColumns, Function(c As String) String.Equals(c, strName, StringComparison.OrdinalIgnoreCase))
			If intIndex < 0 Then
				' The error shows the column word as the caller wrote it, prefix included, which
				' makes the bad input easier to find.
				Throw New ApplicationException("Invalid sort column: " & astrWords(0))
			End If
			' The output uses the whitelist's spelling inside brackets added here, so none of the
			' caller's column text is copied into the SQL.
			Dim strPart As String = "[" & astrOrderColumns(intIndex) & "]"
			If astrWords.Length = 2 Then
				' Direction is compared in upper case, so "desc" becomes "DESC". When no direction
				' is given, the server's default ascending order applies.
				Dim strDirection As String = astrWords(1).ToUpperInvariant()
				If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then
					Throw New ApplicationException("Invalid sort direction: " & astrWords(1))
				End If
				strPart &= " " & strDirection
			End If
			listParts.Add(strPart)
		Next
		' The parts keep the caller's order, so the first column listed is the primary sort key.
		Return Join(listParts.ToArray, ", ")
	End Function


End Class
