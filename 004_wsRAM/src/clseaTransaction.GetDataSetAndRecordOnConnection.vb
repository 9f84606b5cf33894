Imports System.Data.SqlTypes
Imports System.Math
Imports System.Text.RegularExpressions
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices


Partial Friend NotInheritable Class clseaTransaction

    ''' <summary>
    ''' Returns a DataTable named "eaTransaction" holding the rows whose TransactionID matches,
    ''' ordered by strOrderBy. strOrderBy must pass IsSafeOrderBy.
    ''' </summary>
    Friend Shared Overloads Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataTable
        Dim dtReturn As DataTable

        'This query gets all the fields/values for the given lngTransactionID
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID ORDER BY " & strOrderBy

        ' The check runs before the command is created, so a rejected strOrderBy is never sent,
        ' even though strSQL already contains it. Its ArgumentException is caught below and
        ' reaches callers wrapped in an ApplicationException.
        Try
            'Make sure the sort order only names columns
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameter
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataTable to return our record in 
                    dtReturn = New DataTable("eaTransaction")
                    'Fill our DataTable
                    daAdapter.Fill(dtReturn)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged so that a thread abort is not wrapped in an ApplicationException
            ' like the other failures.
            Throw
        Catch ex As Exception
            ' Every other failure, including a rejected sort order and server errors, is wrapped
            ' here. The original exception is kept as InnerException.
            Throw New System.ApplicationException("clseaTransaction.GetDataTable: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        ' Reached only when Fill succeeded, so callers get a table that may have no rows but is
        ' never Nothing.
        Return dtReturn

    End Function

    ''' <summary>
    ''' No filter is applied, so the whole eaTransaction table is loaded into the returned DataSet
    ''' under the table name "eaTransaction".
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet

        'This query gets all the fields/values by default
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

        ' SqlDataAdapter.Fill opens scConnection if it is closed and closes it again afterwards. A
        ' connection that is already open is left open.
        Try
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Same as the unfiltered GetDataSet but sorted. A strOrderBy that fails IsSafeOrderBy stops
    ''' the call before any query runs.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As DataSet
        Dim dsReturn As DataSet

        'This query gets all the fields/values by default
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] ORDER BY " & strOrderBy

        Try
            'Make sure the sort order only names columns
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            ' Trim("@"c) strips every leading and trailing "@", so "@@AssetID" also maps to column
            ' [AssetID] while its placeholder keeps both characters.
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The name supplies both the column and the placeholder, and without the
                    ' leading "@" the placeholder would not be a parameter reference in T-SQL. It
                    ' is refused before any SQL text is built.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                ' The caller's SqlParameter objects are added to the command below as they are, so
                ' each placeholder written here has a matching parameter. A SqlParameter can
                ' belong to only one parameter collection at a time.
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Parameter filter plus sort. The WHERE clause is built and the parameter names are checked
    ''' before the sort order is validated.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Make sure the sort order only names columns
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            ' ORDER BY must follow the WHERE clause, so it is appended last. It is reached only
            ' when the check above passed, which means a bad parameter name is reported before a
            ' bad sort order.
            strSQL &= " ORDER BY " & strOrderBy

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Same as the parameter filter in GetDataSet, except that String values are matched with LIKE
    ''' instead of =.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                If TypeOf spParam.Value Is String Then
                    ' Only String values become LIKE tests, so % and _ inside them act as
                    ' wildcards, and the caller must supply any wildcards because none are added
                    ' here. A value of "PO-12%" matches every TransactionPO that starts with
                    ' "PO-12". Values of any other type are compared with =.
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' LIKE filter plus sort. The sort check runs only after every parameter name has passed its
    ''' check.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Make sure the sort order only names columns
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            strSQL &= " ORDER BY " & strOrderBy

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' A TransactionID with no matching row gives a DataSet whose "eaTransaction" table has no
    ''' rows, rather than Nothing.
    ''' </summary>
    Friend Shared Overloads Function GetDataSet(ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataSet
        Dim dsReturn As DataSet

        'This query gets all the fields/values for the given lngTransactionID
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

        Try
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameter
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' The sort only changes the result when more than one row shares the given TransactionID.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataSet
        Dim dsReturn As DataSet

        'This query gets all the fields/values for the given lngTransactionID
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID ORDER BY " & strOrderBy

        Try
            'Make sure the sort order only names columns
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ArgumentException("Invalid sort order: " & strOrderBy)
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameter
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataSet: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet by ID. No match gives an empty "eaTransaction" table
    ''' rather than Nothing.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal lngTransactionID As Long) As DataSet
        Dim dsReturn As DataSet

        'This query gets all the fields/values for the given lngTransactionID
        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction] WHERE [TransactionID] = @TransactionID"

        Try
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameter
                scCommand.Parameters.AddWithValue("@TransactionID", lngTransactionID)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Equality-only parameter filter. Every parameter adds an AND condition, so more parameters
    ''' can only narrow the result.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Parameter filter in which String values are matched with LIKE, so the caller's wildcards
    ''' decide how many rows come back.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        Dim dsReturn As DataSet

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataSet to return our record in 
                    dsReturn = New DataSet
                    'Fill our DataSet
                    daAdapter.Fill(dsReturn, "eaTransaction")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetRecord: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' With no WHERE or ORDER BY, this returns whichever row the server yields first, or Nothing
    ''' when the table is empty. Any further rows are discarded.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction) As DataRow

        Dim drReturn As DataRow = Nothing

        Dim strSQL As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

        Try
            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataTable to return our record in 
                    Using dtReturn As New DataTable("eaTransaction")
                        'Fill our DataTable
                        daAdapter.Fill(dtReturn)

                        'Assign the row if there is one, otherwise reamin as Nothing
                        If dtReturn.Rows.Count > 0 Then drReturn = dtReturn.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' stTransaction must be the transaction open on scConnection, if there is one, because
    ''' SqlClient refuses to run a command on a connection with a pending local transaction unless
    ''' that transaction is set. Nothing is accepted when no transaction is open. Only the first
    ''' matching row is returned, and Nothing when no row matches.
    ''' </summary>
    Friend Shared Overloads Function GetDataRow(ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataTable to return our record in 
                    Using dtReturn As New DataTable("eaTransaction")
                        'Fill our DataTable
                        daAdapter.Fill(dtReturn)

                        'Assign the row if there is one, otherwise reamin as Nothing
                        If dtReturn.Rows.Count > 0 Then drReturn = dtReturn.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return drReturn

    End Function

    ''' <summary>
    ''' Single-row form of the LIKE filter, run under stTransaction. Only String values are matched
    ''' with LIKE, and the first matching row in server order is returned, or Nothing when none
    ''' match.
    ''' </summary>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing

        Try
            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhereFields As New List(Of String)

            'This query gets all the fields/values by default
            strSQL = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated] FROM [eaTransaction]"

            'Accommodate for all fields passed
            For Each spParam In aspParams
                'Ensure the parameter name is valid
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add the where clauses by stripping off the leading "@"
                If TypeOf spParam.Value Is String Then
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Add our where clause
            If lstWhereFields.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereFields.ToArray, " AND ")
            End If

            'Create our command
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                'Add our parameters
                scCommand.Parameters.AddRange(aspParams)
                'Create our DataAdapter
                Using daAdapter As New SqlDataAdapter(scCommand)
                    'Create a new DataTable to return our record in 
                    Using dtReturn As New DataTable("eaTransaction")
                        'Fill our DataTable
                        daAdapter.Fill(dtReturn)

                        'Assign the row if there is one, otherwise reamin as Nothing
                        If dtReturn.Rows.Count > 0 Then drReturn = dtReturn.Rows(0)
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clseaTransaction.GetDataRow: Error retrieving data from table ""eaTransaction"": " & ex.Message, ex)
        End Try

        Return drReturn

    End Function

    'Accepts only a comma separated list of column names, each optionally followed by ASC or DESC
    Private Shared Function IsSafeOrderBy(ByVal strOrderBy As String) As Boolean
        ' Empty or blank input is rejected, so every sorted overload throws when no sort order is
        ' given rather than sending a bare ORDER BY.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return False
        ' Each piece is trimmed after splitting on commas, so "AssetID , UserID" is accepted. A
        ' doubled or trailing comma leaves an empty term, which fails the pattern.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Each term must be a single identifier, optionally in brackets and optionally
            ' preceded by one qualifier, then an optional ASC or DESC in any letter case.
            ' "[TransactionDate] DESC, AssetID" passes, while "1", "TransactionDate;" and text
            ' with a trailing comma all fail. Names are not checked against the table, so a
            ' well-formed but unknown column still reaches the server and fails there.
            If Not Regex.IsMatch(strTerm.Trim(), "^(\[?[A-Za-z_][A-Za-z0-9_]*\]?\.)?\[?[A-Za-z_][A-Za-z0-9_]*\]?(\s+(ASC|DESC))?$", RegexOptions.IgnoreCase) Then Return False
        Next
        Return True
    End Function

End Class
