' Reads rows of the iInventory table through ADO.NET and returns them as a DataTable, as a DataSet
' holding one table named "iInventory", or as a single DataRow. Every method selects the same
' twelve columns. The parameter-array overloads turn each SqlParameter's name into a column
' condition; the Like variants compare string values with LIKE, and the Sort variants append an
' ORDER BY that CheckOrderByClause vets first. Each query method except GetDataRow opens and
' disposes its own connection from ApplicationVariables.gConnectionString, while GetDataRow runs
' on a connection the caller supplies. Failures other than ThreadAbortException reach the caller
' wrapped in ApplicationException, with the original error as InnerException.
Option Explicit On
Option Infer Off
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsiInventory

#Region "Get DataTable"

    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        ' The '@' check and CheckOrderByClause both throw inside this Try, so their
        ' ApplicationException reaches the caller wrapped inside a second ApplicationException
        ' from the general catch below.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The parameter name doubles as the column name, so it must carry the SQL
                ' parameter prefix; "@LocationID" filters column [LocationID].
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Thrown while the SQL text is still being built, before any connection is
                    ' opened.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Only String values get LIKE. Nothing, DBNull.Value, numbers and dates are not
                ' String, so they take the "=" branch.
                If TypeOf sp.Value Is String Then
                    ' Trim strips '@' from both ends of the name to form the bracketed column. The
                    ' string value itself is the pattern, so the caller supplies any % or _
                    ' wildcards: "Box%" matches values starting with Box, while "Box" matches only
                    ' Box.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Non-string values such as Long, Integer or Decimal are compared for exact
                    ' equality.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Add the Order We Want
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataTable
                        GetDataTableLikeSort = New DataTable("iInventory")
                        'Fill DataTable
                        sdAdapter.Fill(GetDataTableLikeSort)
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Rethrows the thread abort as it is, so it keeps its own type instead of being
            ' wrapped by the general catch below.
            Throw
        Catch ex As Exception
            ' Wraps connection, SQL and fill errors, for example an unknown column named by a
            ' parameter or by the sort string. The original exception is kept as InnerException,
            ' and its message is appended to the text.
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns the rows whose InventoryID equals lngInventoryID, without sorting. When nothing
    ''' matches, the DataTable comes back with no rows.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal lngInventoryID As Long) As DataTable

        ' Any error from opening the connection or from the fill is caught below and wrapped.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "WHERE [InventoryID] = @InventoryID"

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramater
                    cmSQLCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataTable
                        GetDataTable = New DataTable("iInventory")
                        'Fill DataTable
                        sdAdapter.Fill(GetDataTable)
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The inner exception carries the original SQL or connection error.
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' Same ID filter as GetDataTable(Long), plus an ORDER BY. The ORDER BY only changes the result
    ''' when more than one row shares the ID. An empty strOrderBy sorts by [InventoryID].
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal lngInventoryID As Long) As DataTable

        ' CheckOrderByClause runs while the query string is concatenated, so an invalid sort
        ' string throws before any connection is opened.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "WHERE [InventoryID] = @InventoryID " & _
            "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataTable
                        GetDataTableSort = New DataTable("iInventory")
                        'Fill DataTable
                        sdAdapter.Fill(GetDataTableSort)
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps both database errors and the ApplicationException from an invalid sort string.
            Throw New ApplicationException("clsiInventory.GetDataTable: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Get DataSet"

    ''' <summary>
    ''' Loads the whole table, unfiltered and unsorted, into a new DataSet. Fill names the table
    ''' "iInventory", so callers read it through Tables("iInventory").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet

        ' Errors from the connection or the fill are wrapped below.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSet = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSet, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original error stays available as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Loads every row sorted by strOrderBy. A null or empty strOrderBy falls back to
    ''' [InventoryID]; "LocationID, InventoryCost DESC" is appended unchanged after ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' The sort string is checked while the query is built, inside this Try, so a rejected sort
        ' surfaces as a wrapped ApplicationException.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSetSort = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSetSort, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps both sort-validation and database errors.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Filters on exact equality for every parameter, string values included, so no wildcard
    ''' matching happens here. With no parameters the WHERE clause is left out and the whole table
    ''' is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' A bad parameter name throws inside this Try and is wrapped by the general catch.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' Every parameter must begin with '@', because its name becomes both the column
                ' name and the placeholder in the SQL.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Nothing has been sent to the database when this is thrown.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' For example, "@AssetID" produces "[AssetID] = @AssetID", and the value travels
                ' as the parameter, not as SQL text.
                lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSet = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSet, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Both the '@' check and the sort check throw inside this Try.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The name must start with '@' to serve as both column and placeholder.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Raised before the connection opens.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Conditions are joined with AND below, so a row must satisfy every parameter.
                lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Add the Order We Want
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSetSort = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSetSort, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps validation, connection and fill errors alike.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Like GetDataSet(params), except that String values are matched with LIKE and all other
    ''' values with "=". No ORDER BY is added, so row order is left to the server.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' A bad parameter name throws inside this Try and reaches the caller wrapped.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The name supplies both the bracketed column and the placeholder, so it needs the
                ' '@'.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Thrown before any database work starts.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The choice follows the runtime type of Value. A number stored in a String, such
                ' as "5", is still compared with LIKE.
                If TypeOf sp.Value Is String Then
                    ' The caller adds the wildcards: "%bolt%" matches any value containing "bolt".
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Exact equality for every value that is not a String.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSetLike = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSetLike, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original error is kept as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' Both the '@' check and the sort check throw inside this Try.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The name is reused as the column name, so the '@' prefix is required.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Raised before the connection opens.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Strings get LIKE; every other type gets "=".
                If TypeOf sp.Value Is String Then
                    ' The string value is sent as the pattern, so any wildcards are the caller's.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Non-string values are compared exactly.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Add the Order We Want
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSetLikeSort = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSetLikeSort, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps validation, connection and fill errors.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns a DataSet whose "iInventory" table holds the rows with this InventoryID, unsorted.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal lngInventoryID As Long) As DataSet

        ' Errors from the connection or the fill are wrapped below.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "WHERE [InventoryID] = @InventoryID"

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramater
                    cmSQLCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSet = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSet, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original error stays as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function


    ''' <summary>
    ''' ID filter plus a checked ORDER BY; an empty strOrderBy sorts by [InventoryID].
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal lngInventoryID As Long) As DataSet

        ' An invalid sort string throws here, before the connection opens, and is then wrapped.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "WHERE [InventoryID] = @InventoryID " & _
            "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Paramaters
                    cmSQLCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetDataSetSort = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetDataSetSort, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps sort-validation and database errors.
            Throw New ApplicationException("clsiInventory.GetDataSet: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Get Record"

    ''' <summary>
    ''' Runs the same query as GetDataSet(Long) and returns every matching row in table
    ''' "iInventory". No row limit is applied in the SQL.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal lngInventoryID As Long) As DataSet

        ' Connection and fill errors are wrapped below with a GetRecord message.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory] " & _
            "WHERE [InventoryID] = @InventoryID"

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Parameters
                    cmSQLCommand.Parameters.AddWithValue("@InventoryID", lngInventoryID)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetRecord = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetRecord, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException.
            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Equality filter built from the parameters, with every matching row returned, since the SQL
    ''' has no TOP. Called with no parameters, it returns the whole table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' A bad parameter name throws inside this Try and reaches the caller wrapped.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The parameter name is reused as the column name, so it must begin with '@'.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Thrown before any connection is opened.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Exact equality is used here even for String values.
                lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Parameters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetRecord = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetRecord, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' Wraps validation, connection and fill errors.
            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Same as GetRecord(params), except that String values are matched with LIKE patterns the
    ''' caller supplies.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' A bad parameter name throws inside this Try and is wrapped.
        Try
            'First Make Sure We Have Parameters so that we can filter on them.
            Dim lstSQLWhereStatement As New List(Of String)()

            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Add the Constant values for the Where Clause
            For Each sp As SqlParameter In aspParams
                ' The name serves as both column and placeholder, hence the '@' requirement.
                If Not sp.ParameterName.StartsWith("@") Then
                    ' Raised before the connection opens.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Only String values switch the comparison to LIKE.
                If TypeOf sp.Value Is String Then
                    ' "A%" would match every value beginning with A.
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Numbers, dates and nulls fall through to "=".
                    lstSQLWhereStatement.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next

            'Add the Where Condition if Provided
            If lstSQLWhereStatement.Count > 0 Then strSQL &= " WHERE " & Join(lstSQLWhereStatement.ToArray(), " AND ")

            'Ready Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                'Open Connection
                scConnection.Open()

                'Ready Command
                Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                    'Add Parameters
                    cmSQLCommand.Parameters.AddRange(aspParams)

                    'Ready Adapter
                    Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                        'Ready DataSet
                        GetRecordLike = New DataSet
                        'Fill DataSet
                        sdAdapter.Fill(GetRecordLike, "iInventory")
                    End Using

                End Using

                'Close Connection
                scConnection.Close()
            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original error stays as InnerException.
            Throw New ApplicationException("clsiInventory.GetRecord: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Runs the unfiltered query on the caller's connection and returns the first row, or Nothing
    ''' when the table is empty. The method neither opens nor closes scConnection itself;
    ''' SqlDataAdapter.Fill opens a closed connection for the fill and closes it again, and leaves
    ''' an open one open.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        'First Clear Current Row
        GetDataRow = Nothing
        ' Errors from the caller's connection or from the fill are wrapped below.
        Try
            'SQL Query
            Dim strSQL As String = "SELECT " & _
             "[InventoryID], [InventoryMinStockQty], [InventoryMaxStockQty], [InventoryReorderStockQty], [InventoryPackedQty], [InventoryInStockQty], [AssetID], [InventoryUnit], [InventoryCost], [LocationID], [DepartmentID], [InventorySync] " & _
            "FROM [iInventory]"

            'Ready Command
            Using cmSQLCommand As New SqlCommand(strSQL, scConnection)
                'Ready Adapter
                Using sdAdapter As New SqlDataAdapter(cmSQLCommand)
                    'Ready DataTable
                    Using dtGetDataTable As New DataTable("iInventory")
                        'Fill DataTable
                        sdAdapter.Fill(dtGetDataTable)
                        'Make Sure we got it.
                        If dtGetDataTable.Rows.Count > 0 Then
                            ' The query has no ORDER BY, so which row comes first is left to the
                            ' server. The returned row still belongs to dtGetDataTable after the
                            ' Using block ends.
                            GetDataRow = dtGetDataTable.Rows(0)
                        End If
                    End Using
                End Using

            End Using

        Catch ex As Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw
        Catch ex As Exception
            ' The original exception is kept as InnerException.
            Throw New ApplicationException("clsiInventory.GetDataRow: Error retrieving data from table ""iInventory"": " & ex.Message, ex)
        End Try

    End Function

    'Allow only column names with an optional sort direction in the Order By
    Private Shared Function CheckOrderByClause(ByVal strOrderBy As String) As String

        ' A null or empty sort string skips the check and sorts by the key column.
        If String.IsNullOrEmpty(strOrderBy) Then Return "[InventoryID]"

        ' Each item is one or more identifiers joined by dots, each either bracketed with no
        ' brackets inside or starting with a letter or underscore followed by letters, digits or
        ' underscores. An optional ASC or DESC follows, and spaces around the item are allowed.
        ' IgnoreCase also admits "asc" and "Desc".
        Dim reOrderByItem As New Regex("^\s*(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(\.(\[[^\[\]]+\]|[A-Za-z_][A-Za-z0-9_]*))*(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase)
        ' Splitting on commas checks every sort key separately. A trailing comma, as in
        ' "LocationID,", leaves an empty item that fails the pattern.
        For Each strItem As String In strOrderBy.Split(","c)
            ' "InventoryCost DESC" and "[iInventory].[AssetID]" pass; "1", "InventoryCost;" and
            ' "LEN(InventoryUnit)" fail.
            If Not reOrderByItem.IsMatch(strItem) Then
                ' The message quotes the whole sort string, not just the failing item. Callers
                ' catch this and wrap it again.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If
        Next

        ' A validated string is returned unchanged, so its original spacing and case go into the
        ' SQL. The pattern only checks the form of each item; an unknown column name fails later,
        ' when SQL Server runs the query.
        Return strOrderBy

    End Function

End Class
