' Reads rows of the rptSAPExport table, always the same five columns, and returns them as a
' disconnected DataTable or DataSet whose table is named rptSAPExport. ParamArray overloads turn
' each SqlParameter name into a column test joined with AND, Like overloads use LIKE for string
' values, Guid overloads filter on SAPExportID, and Sort overloads append the caller's ORDER BY
' text. Each method opens, fills from and closes its own connection from
' ApplicationVariables.gConnectionString, so calls share no state and need no order. Failures
' surface as a wrapping ApplicationException, except ThreadAbortException, which passes through
' unchanged.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsrptSAPExport

#Region "SELECT"
  ' Methods that perform a SQL SELECT
  'SELECT definitions

  Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
      ' The '@' check below sits inside this Try, so a bad parameter name reaches the caller
      ' wrapped by the general Catch, e.g. "clsrptSAPExport.GetDataTable: Error retrieving data
      ' from table ...: Parameter name missing leading '@'. Parameter: Code", with the original
      ' ApplicationException as InnerException.
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          ' Each parameter adds one condition, so parameter names double as column names: passing
          ' @SAPExportCode and @SAPExportQuantity yields " WHERE [SAPExportCode] = @SAPExportCode
          ' AND [SAPExportQuantity] = @SAPExportQuantity". A name that is not a column of
          ' rptSAPExport fails only when SQL Server runs the query.
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              ' Without the '@' a name such as SAPExportCode would produce "[SAPExportCode] =
              ' SAPExportCode", which compares the column with itself instead of with the
              ' parameter value.
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              ' Trim removes '@' from both ends of the name, so "@SAPExportCode" becomes the
              ' column [SAPExportCode], while the placeholder keeps the full name so it binds to
              ' the same SqlParameter.
              lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          Next
          ' With no parameters the list stays empty, no WHERE is added, and every row of the table
          ' is returned.
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")

          ' A new connection per call means results never share a connection or transaction with
          ' the other methods here; the connection string is read at call time.
          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  ' The caller's SqlParameter objects themselves are attached, so their types,
                  ' sizes and values travel to the server as set; each one is named by a WHERE
                  ' condition built above.
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      ' The table is named after the source table so callers can find it by that
                      ' name; when nothing matches, Fill leaves it with no rows.
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              ' End Using also disposes, and so closes, the connection when Fill throws and this
              ' line is skipped.
              cnn.Close()
          End Using
          ' dtbData is declared outside the Using blocks so it can be returned after the
          ' connection is gone; the table holds the rows and needs no open connection.
          Return dtbData
      Catch ex As Threading.ThreadAbortException
          ' Re-thrown as is so an aborting thread is not reported as a data-access error by the
          ' Catch below.
          Throw
      Catch ex As Exception
          ' Every other failure, whether from the connection, the SQL text or the '@' check, is
          ' wrapped with this prefix and keeps the original as InnerException with its stack
          ' trace.
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' The sort text comes first because a ParamArray must be the last parameter; calling
  ''' GetDataTableSort("[SAPExportCode]") with no filters returns all rows in code order.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          Next
          ' Filters are joined before the ORDER BY text is added below, because SQL requires ORDER
          ' BY after WHERE.
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
          ' strOrderBy is appended as raw SQL text, for example "[SAPExportCode],
          ' [SAPExportCtreated] DESC". An empty string or Nothing leaves out the ORDER BY.
          If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dtbData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Same as GetDataTable with parameters, except that string values are matched with LIKE, so the
  ''' caller controls matching through wildcards in the value.
  ''' </summary>
  Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              ' The choice rests on the parameter's Value, not its SqlDbType: "AB%" gives
              ' "[SAPExportCode] LIKE @SAPExportCode" and matches codes starting with AB, while a
              ' number, a Guid, Nothing or DBNull.Value falls to the equality branch.
              If TypeOf (spParam.Value) Is String Then
                  ' No wildcards are added here, so a value without % or _ matches only the same
                  ' text under LIKE rules.
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
              Else
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
              End If
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dtbData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataTable
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              If TypeOf (spParam.Value) Is String Then
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
              Else
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
              End If
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
          ' Appended after the WHERE text so the clauses stay in the order SQL requires; a blank
          ' or whitespace-only string adds nothing.
          If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dtbData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Returns the rows whose SAPExportID equals the given Guid; the query itself does not cap the
  ''' count at one.
  ''' </summary>
  Friend Shared Function GetDataTable(ByVal guidSAPExportID As Guid) As DataTable
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " &
              "[SAPExportID], " &
              "[SAPExportCtreated], " &
              "[SAPExportCode], " &
              "[SAPExportDescription], " &
              "[SAPExportQuantity]" &
              " FROM [rptSAPExport]" &
              " WHERE [SAPExportID] = @SAPExportID"

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  ' AddWithValue infers the parameter type from the Guid, giving a
                  ' uniqueidentifier parameter, so SQL Server compares Guid values rather than
                  ' text.
                  cmdSelect.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dtbData
      Catch ex As System.Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' ORDER BY only changes the result here when several rows share the ID; a blank strOrderBy
  ''' leaves the SQL identical to the GetDataTable(Guid) query.
  ''' </summary>
  Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal guidSAPExportID As Guid) As DataTable
      Try
          Dim dtbData As DataTable
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity]" & _
              " FROM [rptSAPExport]" & _
              " WHERE [SAPExportID] = @SAPExportID" & _
              If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dtbData = New DataTable("rptSAPExport")
                      daData.Fill(dtbData)
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dtbData
      Catch ex As System.Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataTable: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Takes no filter and returns every row; a call GetDataSet() with no arguments binds here rather
  ''' than to the ParamArray overload, since Visual Basic prefers the overload that needs no
  ''' ParamArray expansion.
  ''' </summary>
  Friend Shared Function GetDataSet() As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      ' The Fill overload with a table name creates a table called rptSAPExport
                      ' inside the new DataSet, reached as Tables("rptSAPExport") or Tables(0).
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' With only a sort string this overload wins over GetDataSetSort(String, ParamArray ...) for the
  ''' same reason GetDataSet() wins over its ParamArray form; the result is all rows in the
  ''' requested order.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity]" & _
              " FROM [rptSAPExport]" & _
              If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' DataSet counterpart of GetDataTable with parameters: the same WHERE building, but the rows
  ''' land in a DataSet table named rptSAPExport. It is reached only with at least one parameter or
  ''' an explicit array, since GetDataSet() binds to the parameterless overload; an explicit empty
  ''' array returns all rows.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  ' Each placeholder written into the WHERE text finds its value in this
                  ' collection by name.
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Same filter building as GetDataSet with parameters, followed by the caller's ORDER BY text.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
          If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' DataSet counterpart of GetDataTableLike: string parameters become LIKE tests and all others
  ''' equality tests, joined with AND.
  ''' </summary>
  Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              ' Only a .NET String value switches to LIKE; a SqlString or a Char array in Value
              ' still gets an equality test.
              If TypeOf (spParam.Value) Is String Then
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
              Else
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
              End If
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Adds the caller's ORDER BY text after the LIKE and equality filters of GetDataSetLike.
  ''' </summary>
  Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              If TypeOf (spParam.Value) Is String Then
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
              Else
                  lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
              End If
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")
          ' An empty strOrderBy leaves out the ORDER BY.
          If Not String.IsNullOrWhiteSpace(strOrderBy) Then strSQL &= " ORDER BY " & strOrderBy

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Single-ID filter as in GetDataTable(Guid), with the rows returned in a DataSet table named
  ''' rptSAPExport.
  ''' </summary>
  Friend Shared Function GetDataSet(ByVal guidSAPExportID As Guid) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity]" & _
              " FROM [rptSAPExport]" & _
              " WHERE [SAPExportID] = @SAPExportID"

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  ' The placeholder name here must match "@SAPExportID" in the SQL text exactly,
                  ' since SqlClient binds parameters by name.
                  cmdSelect.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' The inline If turns a blank strOrderBy into an empty string, so the SQL then ends right after
  ''' the ID test.
  ''' </summary>
  Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidSAPExportID As Guid) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity]" & _
              " FROM [rptSAPExport]" & _
              " WHERE [SAPExportID] = @SAPExportID" & _
              If(String.IsNullOrWhiteSpace(strOrderBy), "", " ORDER BY " & strOrderBy)

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetDataSet: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Runs the same query as GetDataSet(Guid) and differs only in the GetRecord prefix of its error
  ''' message; the result holds every row with that ID, possibly none, so callers need to check the
  ''' row count.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal guidSAPExportID As Guid) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity]" & _
              " FROM [rptSAPExport]" & _
              " WHERE [SAPExportID] = @SAPExportID"

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  cmdSelect.Parameters.AddWithValue("@SAPExportID", guidSAPExportID)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
  ''' <summary>
  ''' Nothing here limits the result to one row: with no parameters every row is returned, and each
  ''' parameter adds an equality test as in GetDataSet.
  ''' </summary>
  Friend Shared Function GetRecord(ByVal ParamArray aspParams As SqlClient.SqlParameter()) As DataSet
      Try
          Dim dsData As DataSet
          Dim strSQL As String
          ' Build SELECT
          strSQL = _
              "SELECT " & _
              "[SAPExportID], " & _
              "[SAPExportCtreated], " & _
              "[SAPExportCode], " & _
              "[SAPExportDescription], " & _
              "[SAPExportQuantity] " & _
              "FROM [rptSAPExport]"
          Dim lstWheres As New List(Of String)
          For Each spParam As SqlParameter In aspParams
              If Not spParam.ParameterName.StartsWith("@") Then
                  Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
              End If
              ' Equality only, even for string values, unlike the Like overloads.
              lstWheres.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
          Next
          If lstWheres.Count > 0 Then strSQL &= " WHERE " & Join(lstWheres.ToArray, " AND ")

          Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
              cnn.Open()
              Using cmdSelect As New SqlCommand(strSQL, cnn)
                  ' The caller's parameters are attached unchanged, so their names must match the
                  ' placeholders built above.
                  cmdSelect.Parameters.AddRange(aspParams)
                  Using daData As New SqlDataAdapter(cmdSelect)
                      dsData = New DataSet()
                      daData.Fill(dsData, "rptSAPExport")
                  End Using
              End Using
              cnn.Close()
          End Using
          ' The DataSet is returned after the connection is disposed; its rptSAPExport table keeps
          ' the rows.
          Return dsData
      Catch ex As Threading.ThreadAbortException
          Throw
      Catch ex As Exception
          Throw New ApplicationException("clsrptSAPExport.GetRecord: Error retrieving data from table ""rptSAPExport"": " & ex.Message, ex)
      End Try
  End Function
#End Region

End Class
