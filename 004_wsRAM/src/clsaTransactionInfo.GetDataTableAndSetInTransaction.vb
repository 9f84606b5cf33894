' Reads rows of the aTransactionInfo table into a DataTable or a DataSet, and every query selects
' the same seventeen columns in the same order. Every method is Shared and keeps no state. Each
' one builds its SQL text, runs it on the caller's connection inside the caller's transaction
' through a SqlCommand and a SqlDataAdapter, and disposes both before it returns. The methods
' differ in three ways: whether the result is a DataTable or a DataSet, whether the filter is
' equality, LIKE or a single TransactionInfoID Guid, and whether ORDER BY text is appended last.
' Any failure except a thread abort reaches the caller as an ApplicationException that names the
' table and keeps the original error as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsaTransactionInfo

  Friend Shared Function GetDataTable(
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataTable

    ' Every exception below is caught at the end and wrapped again, including the
    ' ApplicationException thrown for a bad parameter name. A name passed as 'CustomerID'
    ' therefore reaches the caller as 'clsaTransactionInfo.GetDataTable: Error retrieving data
    ' from table "aTransactionInfo": Parameter name missing leading '@'. Parameter: CustomerID'.
    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      ' Holds one condition per parameter, in argument order. The conditions are joined with AND,
      ' so a row must satisfy all of them.
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        ' This check runs before any SQL is sent, so one bad name stops the whole call and the
        ' server is never queried.
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          ' Trim removes '@' from both ends of the name, so '@CustomerID' gives '[CustomerID] =
          ' @CustomerID'. The placeholder keeps the full name so it matches the parameter attached
          ' to the command below, and the value itself is never written into the SQL text.
          lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next ' aspParam

      ' With no parameters the WHERE is left out entirely, because ' WHERE ' followed by an empty
      ' join would be invalid SQL. Two parameters, @CustomerID and @TransactionID, give ' WHERE
      ' [CustomerID] = @CustomerID AND [TransactionID] = @TransactionID'.
      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      ' Passing stTransaction runs the read inside the caller's transaction, so it sees that
      ' transaction's uncommitted changes. If the connection has a pending local transaction,
      ' ADO.NET rejects any command that does not carry it.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The caller's own SqlParameter objects are attached here. A SqlParameterCollection
        ' refuses a parameter that another collection already holds, so callers create new
        ' parameter objects for each call rather than reusing ones already given to a command.
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          ' The table is named after the database table. Fill adds the selected columns and one
          ' row per match, and zero matches leave an empty table rather than Nothing.
          GetDataTable = New DataTable("aTransactionInfo")
          scAdapter.Fill(GetDataTable)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      ' A thread abort is rethrown unchanged rather than wrapped, so it keeps its type for any
      ' code that handles aborts.
      Throw
    Catch ex As Exception
      ' The wrapper keeps the original exception as InnerException, so the SQL Server error
      ' details stay reachable.
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTable()

  ''' <summary>
  ''' Applies the same equality filter as GetDataTable, then the caller's ORDER BY. strOrderBy comes
  ''' before the connection because a ParamArray must be the last parameter in VB.
  ''' </summary>
  Friend Shared Function GetDataTableSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataTable

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          ' Conditions are built exactly as in GetDataTable. The ORDER BY further down is appended
          ' only after this WHERE, because SQL requires that clause order.
          lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      ' strOrderBy is added as SQL text after any WHERE clause, for example
      ' "[TransactionInfoNumber] DESC, [TransactionInfoMachine]". An empty list leaves out the
      ' ORDER BY. An invalid list makes the statement fail, and the caller receives that error
      ' wrapped in the ApplicationException below.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      ' The server does the sorting, so rows arrive in the DataTable already in that order. The
      ' DataTable itself carries no sort setting.
      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTableSort = New DataTable("aTransactionInfo")
          scAdapter.Fill(GetDataTableSort)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTableSort()

  Friend Shared Function GetDataTableLike(
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataTable

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          ' The choice depends on the runtime type of Value, not on the parameter's SqlDbType. A
          ' Guid or Integer value gets '='. A DBNull value also gets '=', which under SQL Server's
          ' default ANSI_NULLS setting matches no rows.
          If TypeOf aspParam.Value Is String Then
            ' For example, @TransactionInfoMachine with value '%5%' gives
            ' '[TransactionInfoMachine] LIKE @TransactionInfoMachine' and matches any machine text
            ' that contains 5.
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
          Else
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
          End If
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTableLike = New DataTable("aTransactionInfo")
          ' The LIKE pattern travels as a parameter value rather than as SQL text, so '%' and '_'
          ' in the value act only as wildcards.
          scAdapter.Fill(GetDataTableLike)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTableLike()

  ''' <summary>
  ''' Combines the LIKE filtering of GetDataTableLike with the ORDER BY of GetDataTableSort. The
  ''' WHERE is built first and the ORDER BY is appended after it.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataTable

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          ' Strings take LIKE and every other value takes '=', so one call can mix both. A model
          ' pattern plus a Guid @CustomerID yields '[TransactionInfoModel] LIKE
          ' @TransactionInfoModel AND [CustomerID] = @CustomerID'.
          If TypeOf aspParam.Value Is String Then
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
          Else
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
          End If
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      ' A strOrderBy that is Nothing or only whitespace leaves the query unsorted. Any other text
      ' is placed after ORDER BY unchanged.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTableLikeSort = New DataTable("aTransactionInfo")
          ' Only rows that meet every condition are loaded, in the requested order when one is
          ' given.
          scAdapter.Fill(GetDataTableLikeSort)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTableLikeSort()

  ''' <summary>
  ''' Fetches rows by TransactionInfoID alone: the filter is fixed in the SQL, and the Guid is bound
  ''' as its only parameter. When no row has that ID the returned table is empty, so callers check
  ''' Rows.Count rather than expecting Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ByVal guidTransactionInfoID As System.Guid) As DataTable

    Try

      Dim strSQL As String

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' AddWithValue infers a uniqueidentifier parameter from the Guid. The parameter is created
        ' here, so unlike the ParamArray overloads, no object the caller owns is attached to the
        ' command.
        scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTable = New DataTable("aTransactionInfo")
          scAdapter.Fill(GetDataTable)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTable()

  ''' <summary>
  ''' Sorting a lookup by a single ID changes the order only when more than one row shares that
  ''' TransactionInfoID.
  ''' </summary>
  Friend Shared Function GetDataTableSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ByVal guidTransactionInfoID As System.Guid) As DataTable

    Try

      Dim strSQL As String

      ' The ORDER BY is added inline with If, with the same result as the separate If statements
      ' in the ParamArray versions: a strOrderBy that is empty or only whitespace adds nothing.
      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataTableSort = New DataTable("aTransactionInfo")
          scAdapter.Fill(GetDataTableSort)
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataTable: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataTableSort()

  ''' <summary>
  ''' Returns every row of the table inside a new DataSet. A call with only a connection and a
  ''' transaction binds to this overload, not the ParamArray one, because VB prefers a candidate
  ''' that does not need an expanded ParamArray.
  ''' </summary>
  Friend Shared Overloads Function GetDataSet(
      ByVal scConnection As SqlConnection,
      ByVal stTransaction As SqlTransaction) As DataSet

    Try

      Dim strSQL As String

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSet = New DataSet
          ' Fill creates the table inside the DataSet under the name aTransactionInfo. Callers
          ' read it as Tables("aTransactionInfo"), or as Tables(0) since it is the only table.
          scAdapter.Fill(GetDataSet, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSet()

  ''' <summary>
  ''' Unfiltered like the GetDataSet above, but sorted by strOrderBy when it has text.
  ''' </summary>
  Friend Shared Overloads Function GetDataSetSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction) As DataSet

    Try

      Dim strSQL As String

      ' With strOrderBy '[TransactionInfoNumber]' the statement ends 'FROM [aTransactionInfo]
      ' ORDER BY [TransactionInfoNumber]'. With an empty string it ends at the table name.
      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]" & If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSetSort = New DataSet
          scAdapter.Fill(GetDataSetSort, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSetSort()

  ''' <summary>
  ''' Equality-filtered form that returns a DataSet. It builds the same WHERE as GetDataTable and
  ''' differs only in the container that Fill writes into.
  ''' </summary>
  Friend Shared Overloads Function GetDataSet(
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataSet

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        ' The caller's parameters are attached as they are, so the single-collection rule noted in
        ' GetDataTable applies here too.
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSet = New DataSet
          scAdapter.Fill(GetDataSet, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSet()

  ''' <summary>
  ''' Equality filter plus an optional ORDER BY, returned in a DataSet. A call with no parameters
  ''' binds to the three-argument GetDataSetSort above, which returns the same rows.
  ''' </summary>
  Friend Shared Overloads Function GetDataSetSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataSet

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      ' Appended after the WHERE so that the clauses stay in the order SQL requires.
      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSetSort = New DataSet
          scAdapter.Fill(GetDataSetSort, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSetSort()

  ''' <summary>
  ''' DataSet form of GetDataTableLike: String values match with LIKE and all other values match
  ''' with '='.
  ''' </summary>
  Friend Shared Overloads Function GetDataSetLike(
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataSet

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          ' A pattern without wildcards, such as 'ABC', acts as an exact match, so callers add '%'
          ' or '_' themselves where they want partial matches.
          If TypeOf aspParam.Value Is String Then
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
          Else
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
          End If
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSetLike = New DataSet
          scAdapter.Fill(GetDataSetLike, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSetLike()

  ''' <summary>
  ''' DataSet form of GetDataTableLikeSort. It builds the WHERE from the parameters, appends the
  ''' ORDER BY, then fills a table named aTransactionInfo.
  ''' </summary>
  Friend Shared Overloads Function GetDataSetLikeSort(
    ByVal strOrderBy As String,
    ByVal scConnection As SqlConnection,
    ByVal stTransaction As SqlTransaction,
    ParamArray ByVal aspParams() As SqlParameter) As DataSet

    Try

      Dim strSQL As String
      Dim aspParam As SqlParameter
      Dim lstWhere As New List(Of String)

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo]"

      For Each aspParam In aspParams
        If Not aspParam.ParameterName.StartsWith("@") Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
        Else
          If TypeOf aspParam.Value Is String Then
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] LIKE " & aspParam.ParameterName)
          Else
            lstWhere.Add("[" & aspParam.ParameterName.Trim("@"c) & "] = " & aspParam.ParameterName)
          End If
        End If
      Next ' aspParam

      If lstWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
      End If

      If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddRange(aspParams)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSetLikeSort = New DataSet
          ' Fill runs inside stTransaction, so the rows include changes that transaction has made
          ' but not yet committed.
          scAdapter.Fill(GetDataSetLikeSort, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSetLikeSort()

  Friend Shared Overloads Function GetDataSet(
      ByVal scConnection As SqlConnection,
      ByVal stTransaction As SqlTransaction,
      ByVal guidTransactionInfoID As System.Guid) As DataSet

    Try

      Dim strSQL As String

      strSQL = "SELECT [TransactionInfoID], [TransactionID], [CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], [TransactionInfoAirHumidity], [TransactionInfoFilterType], [TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], [TransactionInfoDirtyDriedBackPressure], [TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], [TransactionInfoCleanDriedBackPressure], [TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], [TransactionInfoEndHours], [TransactionInfoModel] FROM [aTransactionInfo] WHERE [TransactionInfoID] = @TransactionInfoID"

      Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
        scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)

        Using scAdapter As New SqlClient.SqlDataAdapter(scCommand)
          GetDataSet = New DataSet
          scAdapter.Fill(GetDataSet, "aTransactionInfo")
        End Using ' scAdapter
      End Using ' scCommand

    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' Failures are wrapped the same way as in every other method here, with the original
      ' exception kept as InnerException.
      Throw New ApplicationException("clsaTransactionInfo.GetDataSet: Error retrieving data from table ""aTransactionInfo"": " & ex.Message, ex)
    End Try

  End Function ' GetDataSet()

End Class
