' Reads rows of the aTransactionInfo table from SQL Server and returns them either as a DataSet
' holding a table named "aTransactionInfo" or as a single DataRow. Every method selects the same
' seventeen columns and differs only in its filter. The filter is a TransactionInfoID value, a
' WHERE clause built from SqlParameter names using = (or LIKE for string values in the Like
' variants), or no filter at all. The Sort variants append an ORDER BY whose text must first pass
' GetSafeOrderBy, which accepts only column names from astrSortColumns, each with an optional
' direction. The DataSet and record methods open and close their own connection from
' ApplicationVariables.gConnectionString, while the DataRow methods run on a connection the caller
' supplies, and failures other than a thread abort come back as an ApplicationException wrapping
' the original error.
Option Strict On
Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsaTransactionInfo

#Region "GetDataSet"

    ''' <summary>
    ''' Returns every row of the table, ordered by the caller's sort text once GetSafeOrderBy has
    ''' accepted it. Blank or Nothing text gives the constant sort, so the rows then come back in no
    ''' set order. Example: strOrderBy = "CustomerID DESC" ends the query with ORDER BY CustomerID
    ''' DESC, while "CustomerID; x" raises an ApplicationException that the Catch below wraps again.
    ''' Called with only a sort string, VB picks this overload rather than the ParamArray one, and
    ''' both would build the same query.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String) As DataSet

        ' This stays Nothing only until Fill runs. Any failure leaves by an exception, so a caller
        ' of this method gets either a DataSet or an exception, never Nothing.
        Dim dsData As DataSet = Nothing

        ' GetSafeOrderBy runs inside this Try, so its rejection is reported through the same Catch
        ' as a database error.
        Try

            '// Build the SQL SELECT Command.
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                   "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                   "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                   "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                   "[TransactionInfoDirtyDriedBackPressure], " & _
                                   "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                   "[TransactionInfoCleanDriedBackPressure], " & _
                                   "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                   "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                   "FROM [aTransactionInfo] " & _
                                   "ORDER BY " & GetSafeOrderBy(strOrderBy)

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' The connection is opened before the command runs and closed before the Using
                ' block ends; if Fill throws, the Using still disposes the connection on the way
                ' out.
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' Fill puts the rows in a table named "aTransactionInfo" inside the new
                        ' DataSet, so callers read them through Tables("aTransactionInfo"). When
                        ' no row exists, the DataSet is still returned rather than Nothing.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            ' A thread abort is passed on as it is rather than being wrapped, so the runtime's
            ' abort handling still sees its own exception type.
            Throw
        Catch ex As Exception
            ' Every other error, including the "Invalid sort expression." raised by GetSafeOrderBy
            ' inside this Try, is wrapped once more. Callers therefore see an outer
            ' ApplicationException whose message starts with this prefix and whose InnerException
            ' holds the original.
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                           ex.Message, ex)
        End Try

        Return dsData
    End Function

    Friend Shared Overloads Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        ' The name checks, the SQL building and the query all sit in this one Try, so a bad
        ' parameter name is reported through the same wrapped ApplicationException as a database
        ' error.
        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            ' If the ParamArray argument itself is passed as Nothing, the For Each fails and the
            ' Catch below reports that as an ApplicationException.
            For Each sqlParam As SqlParameter In aspParams
                ' The leading '@' is required because the same name serves both as the SQL
                ' placeholder and, with the '@' stripped, as the column name.
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else
                    ' Trim removes '@' from both ends of the name, so "@CustomerID" becomes the
                    ' column [CustomerID] compared with the placeholder @CustomerID. A name that
                    ' is not a column of the table makes the server reject the query, and that
                    ' error arrives wrapped by the Catch below.
                    aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            ' With no parameters the WHERE keyword is left out entirely, so the query returns
            ' every row instead of ending in an empty WHERE.
            If aWhere.Count > 0 Then
                ' Example: two tests, "[TransactionID] = @TransactionID" and "[CustomerID] =
                ' @CustomerID", join to WHERE [TransactionID] = @TransactionID AND [CustomerID] =
                ' @CustomerID.
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    ' The caller's parameters are now on the command, one for each placeholder,
                    ' because every placeholder in the WHERE clause is exactly that parameter's
                    ' own name.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' A DataSet is returned even when nothing matches, so callers test the row
                        ' count of its "aTransactionInfo" table rather than checking for Nothing.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The message prefix names GetDataSet. The Sort and Like variants below use the same
            ' prefix, so the prefix alone does not tell which overload failed.
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    Friend Shared Overloads Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            ' Each parameter adds exactly one test, so duplicate names add the same test twice,
            ' each pointing at the same placeholder.
            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else
                    aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If aWhere.Count > 0 Then
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' The sort text is checked only after the filter loop, so when both a parameter name
            ' and the sort text are wrong, the missing '@' is the error reported.
            sbSQL &= " ORDER BY " & GetSafeOrderBy(strOrderBy)
            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' The DataSet holds the matching rows already sorted, and the sort order
                        ' carries over into the rows of the "aTransactionInfo" table.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Works like the parameter GetDataSet, except that any parameter whose value is a String is
    ''' compared with LIKE, so the caller's value acts as a pattern. No wildcards are added here:
    ''' "M%" matches every value starting with M, while "M1" matches only "M1". Values of any other
    ''' type, such as an Integer or a Guid, keep the = test.
    ''' </summary>
    Friend Shared Overloads Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            ' The @ check and the = or LIKE choice are made for each parameter in turn, so mixed
            ' filters such as a Guid key plus a text pattern produce one = test and one LIKE test
            ' joined by AND.
            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else

                    '// Use LIKE if the value is a string; else use "=".
                    If TypeOf sqlParam.Value Is String Then
                        ' Example: @TransactionInfoModel with the value "X%" adds
                        ' [TransactionInfoModel] LIKE @TransactionInfoModel.
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                    Else
                        ' The choice looks at the runtime type of Value, not at the parameter's
                        ' SqlDbType, so a text-typed parameter whose Value is Nothing or DBNull
                        ' also gets = here.
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                    End If
                End If
            Next

            If aWhere.Count > 0 Then
                ' As in GetDataSet, no usable parameters means no WHERE keyword at all, and the
                ' whole table is returned.
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' Pattern matches and exact matches land together in the one
                        ' "aTransactionInfo" table of the returned DataSet.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Combines GetDataSetLike's choice between = and LIKE with an ORDER BY that GetSafeOrderBy has
    ''' checked, placed after the WHERE clause as in GetDataSetSort.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            ' The parameter loop runs before the sort check further down, so a missing '@' is
            ' reported ahead of an invalid sort expression.
            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else

                    '// Use LIKE if the value is a string; else use "=".
                    If TypeOf sqlParam.Value Is String Then
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                    Else
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                    End If
                End If
            Next

            If aWhere.Count > 0 Then
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            ' Blank strOrderBy gives ORDER BY (SELECT NULL), which leaves the order of the
            ' matching rows to the server.
            sbSQL &= " ORDER BY " & GetSafeOrderBy(strOrderBy)
            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' The rows arrive already sorted by the checked expression in the
                        ' DataSet's "aTransactionInfo" table.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    Friend Overloads Shared Function GetDataSet(ByVal guidTransactionInfoID As Guid) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Build the SQL SELECT command with a WHERE clause on the primary key.
            Const sSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo] " & _
                                       "WHERE [TransactionInfoID] = @TransactionInfoID"

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                ' The placeholder name in the Const SQL and the name passed to AddWithValue below
                ' must match exactly, or the server reports an undeclared variable.
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
                    ' AddWithValue infers the SQL type from the Guid argument, so the value is
                    ' sent as a uniqueidentifier.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' When no row has this key, the DataSet's table is empty rather than the
                        ' method returning Nothing.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Filters on the key like GetDataSet(Guid) and then orders the result. The SQL here is a Dim
    ''' rather than a Const because the text returned by GetSafeOrderBy is only known at run time.
    ''' The sort text is checked even though the filter is a single key value, so a bad expression
    ''' still raises an exception.
    ''' </summary>
    Friend Overloads Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal guidTransactionInfoID As Guid) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Build the SQL SELECT command with a WHERE clause on the primary key.
            Dim sSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo] " & _
                                       "WHERE [TransactionInfoID] = @TransactionInfoID" _
                                       & " ORDER BY " & GetSafeOrderBy(strOrderBy)

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                ' Opening here, after the SQL string is complete, means a rejected sort expression
                ' throws before any connection is made.
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' As with the unsorted key lookup, a key with no row gives an empty table
                        ' inside a DataSet, not Nothing.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataSet: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    '// Columns of aTransactionInfo that a sort expression may name.
    Private Shared ReadOnly astrSortColumns() As String = {"TransactionInfoID", "TransactionID", _
        "CustomerID", "TransactionInfoNumber", "TransactionInfoMachine", _
        "TransactionInfoAirHumidity", "TransactionInfoFilterType", _
        "TransactionInfoDirtyWetWgt", "TransactionInfoDirtyDriedWgt", _
        "TransactionInfoDirtyDriedBackPressure", _
        "TransactionInfoDirtyDriedHumidity", "TransactionInfoCleanDriedWgt", _
        "TransactionInfoCleanDriedBackPressure", _
        "TransactionInfoCleanDriedHumidity", "TransactionInfoStartHours", _
        "TransactionInfoEndHours", "TransactionInfoModel"}

    '// Rejects sort expressions that could carry additional SQL.
    Private Shared Function GetSafeOrderBy(ByVal strOrderBy As String) As String
        ' Nothing and blank text skip every check and come back as a constant sort, so the
        ' callers' ORDER BY always has an expression.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        ' Past the blank check, the text is tested in two stages. First comes a quick rejection of
        ' characters that could end the statement, start a quoted string or open a comment. Then
        ' each comma-separated item must name a column from astrSortColumns, with at most ASC or
        ' DESC after it. Accepted text is returned exactly as given, so its spacing, brackets and
        ' letter case reach the SQL unchanged.
        If strOrderBy IsNot Nothing Then
            If strOrderBy.IndexOfAny(New Char() {";"c, "'"c, """"c}) >= 0 OrElse _
               strOrderBy.Contains("--") OrElse strOrderBy.Contains("/*") Then
                Throw New ApplicationException("Invalid sort expression.")
            End If
            ' Each comma-separated item must be a column of the table, optionally bracketed,
            ' followed optionally by ASC or DESC.
            For Each strPart As String In strOrderBy.Split(","c)
                ' Items are split on spaces, tabs, CR and LF with empty entries dropped, so "
                ' CustomerID   DESC" gives the two words CustomerID and DESC. An empty item, such
                ' as the one after the trailing comma in "CustomerID,", gives no words and is
                ' rejected below.
                Dim astrWords() As String = strPart.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                ' Brackets are stripped from the first word only for the name lookup, so
                ' "[CustomerID]" is looked up as CustomerID. An item with no words fails the
                ' length test below before its name is considered.
                Dim strColumn As String = If(astrWords.Length > 0, astrWords(0).TrimStart("["c).TrimEnd("]"c), "")
                ' An item passes only with one or two words, a first word matching a listed column
                ' name regardless of case, and a second word, if present, of ASC or DESC in any
                ' case. Examples: "customerid asc" passes; "CustomerID DESC NULLS" fails on three
                ' words; "CustomerID DOWN" fails on the direction. The names in astrSortColumns
                ' must stay in step with the SELECT lists above, since a newly selected column
                ' cannot be sorted on until it is added there.
                If astrWords.Length < 1 OrElse astrWords.Length > 2 OrElse _
                   Not Array.Exists(astrSortColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase)) OrElse _
                   (astrWords.Length = 2 AndAlso Not astrWords(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) AndAlso _
                    Not astrWords(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)) Then
                    ' This is raised inside the callers' Try blocks, so it reaches their callers
                    ' wrapped in each caller's own ApplicationException.
                    Throw New ApplicationException("Invalid sort expression.")
                End If
            Next
        End If
        ' Example: "CustomerID DESC, [TransactionInfoNumber]" passes both items and is returned
        ' unchanged, so the query ends ORDER BY CustomerID DESC, [TransactionInfoNumber].
        Return strOrderBy
    End Function

#End Region

#Region "GetRecord"

    ''' <summary>
    ''' Returns the same query, parameter and result as GetDataSet(Guid); only the error message
    ''' prefix differs, naming GetRecord.
    ''' </summary>
    Friend Overloads Shared Function GetRecord(ByVal guidTransactionInfoID As Guid) As DataSet

        Dim dsData As DataSet = Nothing
        Try
            Const sSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                      "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                      "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                      "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                      "[TransactionInfoDirtyDriedBackPressure], " & _
                                      "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                      "[TransactionInfoCleanDriedBackPressure], " & _
                                      "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                      "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                      "FROM [aTransactionInfo] " & _
                                      "WHERE [TransactionInfoID] = @TransactionInfoID"

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddWithValue("@TransactionInfoID", guidTransactionInfoID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' A missing key gives an empty "aTransactionInfo" table, so callers check
                        ' its row count before reading the first row.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection
        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' The GetRecord prefix lets a caller's log tell this failure apart from the GetDataSet
            ' and GetDataRow paths.
            Throw New ApplicationException("clsaTransactionInfo.GetRecord: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try

        Return dsData
    End Function

    ''' <summary>
    ''' Builds its WHERE clause the same way as the parameter GetDataSet: each name starting with
    ''' '@' becomes an equality test on the column of that name, the tests are joined with AND, and
    ''' no parameters means every row. The result is not limited to one row; every match lands in
    ''' the returned DataSet.
    ''' </summary>
    Friend Overloads Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                      "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                      "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                      "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                      "[TransactionInfoDirtyDriedBackPressure], " & _
                                      "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                      "[TransactionInfoCleanDriedBackPressure], " & _
                                      "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                      "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                      "FROM [aTransactionInfo]"

            ' A parameter name without '@' stops the method before any connection is opened, and
            ' the Catch below reports it under the GetRecord prefix.
            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else
                    aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If aWhere.Count > 0 Then
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If
            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' Several matching rows all appear in the table; nothing here keeps only
                        ' the first.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetRecord: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

    ''' <summary>
    ''' Same as GetDataSetLike apart from the error prefix: String values are matched with LIKE
    ''' using whatever wildcards the caller supplied, other values use =, and every matching row is
    ''' returned.
    ''' </summary>
    Friend Overloads Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As DataSet

        Dim dsData As DataSet = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                      "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                      "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                      "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                      "[TransactionInfoDirtyDriedBackPressure], " & _
                                      "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                      "[TransactionInfoCleanDriedBackPressure], " & _
                                      "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                      "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                      "FROM [aTransactionInfo]"

            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else
                    '// Use LIKE if the value is a string; else use "=".
                    If TypeOf sqlParam.Value Is String Then
                        ' Example: @TransactionInfoFilterType with the value "%A" matches every
                        ' filter type ending in A, while "A" without a wildcard matches only "A".
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] LIKE " & sqlParam.ParameterName)
                    Else
                        aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                    End If
                End If
            Next

            If aWhere.Count > 0 Then
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            '// Open a Connection and Command and Data Adapter to the database.
            Using scConnection As New SqlClient.SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                    '// Add the parameters to the Command object.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        '// Load any existing results into the dataset.
                        dsData = New DataSet
                        ' An empty result still returns the DataSet, so "no match" shows up as
                        ' zero rows, not as Nothing.
                        sdaAdapter.Fill(dsData, "aTransactionInfo")
                    End Using '// sdaAdapter
                End Using '// scCommand
                scConnection.Close()
            End Using '// scConnection

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetRecord: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try
        Return dsData
    End Function

#End Region

#Region "GetDataRow"

    ''' <summary>
    ''' Runs an unfiltered SELECT on a connection the caller owns and returns the first row
    ''' received, or Nothing when the table is empty. The connection is neither opened nor closed
    ''' here: if it is closed, SqlDataAdapter.Fill opens it for the call and closes it again, and if
    ''' it is open, it stays open for the caller.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        ' This stays Nothing when the query returns no rows, which is how both DataRow overloads
        ' signal that nothing was found.
        Dim drReturn As DataRow = Nothing

        Try
            '// Build the SQL SELECT command.
            Const sSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            '// Open a Command and Data Adapter on the given connection.
            Using scCommand As New SqlClient.SqlCommand(sSQL, scConnection)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    '// Load any existing results into the dataset.
                    Using dtData As New DataTable("aTransactionInfo")
                        ' Filling a bare DataTable creates its columns from the result, so the
                        ' returned row carries the seventeen selected columns by name.
                        sdaAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' There is no ORDER BY, so when several rows exist, which one comes
                            ' first is up to the server; callers should not rely on getting a
                            ' particular row.
                            drReturn = dtData.Rows(0)
                        End If
                    End Using
                End Using '// sdaAdapter
            End Using '// scCommand

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Errors raised while using the caller's connection are wrapped the same way as in the
            ' methods that open their own connection.
            Throw New ApplicationException("clsaTransactionInfo.GetDataRow: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                            ex.Message, ex)
        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' A filtered form of GetDataRow that builds the same AND-joined equality WHERE clause from
    ''' parameter names as GetDataSet. It runs the query on the caller's connection and returns only
    ''' the first matching row, or Nothing when none matches.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
                                                    ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drReturn As DataRow = Nothing

        Try
            '// Loop through the SqlParameter objects, building the SQL WHERE clause as you go.
            Dim aWhere As New List(Of String)
            Dim sbSQL As String = "SELECT [TransactionInfoID], [TransactionID], " & _
                                       "[CustomerID], [TransactionInfoNumber], [TransactionInfoMachine], " & _
                                       "[TransactionInfoAirHumidity], [TransactionInfoFilterType], " & _
                                       "[TransactionInfoDirtyWetWgt], [TransactionInfoDirtyDriedWgt], " & _
                                       "[TransactionInfoDirtyDriedBackPressure], " & _
                                       "[TransactionInfoDirtyDriedHumidity], [TransactionInfoCleanDriedWgt], " & _
                                       "[TransactionInfoCleanDriedBackPressure], " & _
                                       "[TransactionInfoCleanDriedHumidity], [TransactionInfoStartHours], " & _
                                       "[TransactionInfoEndHours], [TransactionInfoModel] " & _
                                       "FROM [aTransactionInfo]"

            ' All names are checked and the SQL is finished before any command is created, so a
            ' bad name throws without the caller's connection being used.
            For Each sqlParam As SqlParameter In aspParams
                If sqlParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                       "Parameter: " & sqlParam.ParameterName)
                Else
                    ' Example: "@TransactionID" adds [TransactionID] = @TransactionID; an empty
                    ' parameter list leaves the query unfiltered, making this behave like the
                    ' single-argument GetDataRow.
                    aWhere.Add("[" & sqlParam.ParameterName.Trim("@"c) & "] = " & sqlParam.ParameterName)
                End If
            Next

            If aWhere.Count > 0 Then
                sbSQL &= " WHERE " & Join(aWhere.ToArray, " AND ")
            End If

            '// Open a Command and Data Adapter on the given connection.
            Using scCommand As New SqlClient.SqlCommand(sbSQL, scConnection)

                '// Add the parameters to the Command object.
                scCommand.Parameters.AddRange(aspParams)

                ' The caller's parameters are on the command at this point, matching the
                ' placeholders written into the WHERE clause one for one.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                    '// Load any existing results into the dataset.
                    Using dtData As New DataTable("aTransactionInfo")

                        sdaAdapter.Fill(dtData)
                        ' With several matches, the first row received is kept and the rest are
                        ' dropped; no ORDER BY is added, so which row that is isn't fixed.
                        If dtData.Rows.Count > 0 Then
                            drReturn = dtData.Rows(0)
                        End If
                    End Using '// dataTable
                End Using '// sdaAdapter
            End Using '// scCommand

        Catch ex1 As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsaTransactionInfo.GetDataRow: " & _
                                           "Error retrieving data from table ""aTransactionInfo"": " & _
                                             ex.Message, ex)
        End Try

        ' Nothing here means the filter matched no row; errors never produce Nothing because they
        ' leave through the Catch above.
        Return drReturn
    End Function

#End Region

End Class
