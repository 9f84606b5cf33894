' Reads rows of the eaMobileMaintenance table through SqlClient and returns them as a DataSet, a
' single DataRow or a DataTable, with every query selecting the same twenty columns. In the
' filtered readers, each SqlParameter's name, minus its '@', picks a column, and the resulting
' conditions are joined with AND. In the sorted readers, the caller's text becomes an ORDER BY
' clause. Both routes send every name through one column list, so only listed names ever become
' SQL text, while values travel only as parameters. Every reader except GetRecordLike runs its
' command inside the caller's transaction, and failures other than a thread abort come back as an
' ApplicationException carrying the original as its inner exception.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clseaMobileMaintenance

    ''' <summary>
    ''' Column names that the dynamic filters and sorts may mention. The list is only used for
    ''' checking, because each SELECT below is written out separately. A new column therefore has to
    ''' be added both here and to every SELECT before it can be selected, filtered or sorted on.
    ''' </summary>
    Private Shared ReadOnly astrMobileMaintenanceColumns() As String = { _
        "MobileMaintenanceID", "MobileMaintenanceAssetNo", "MobileMaintenanceNotes", _
        "MobileMaintenanceCompletionDate", "ConditionID", "ContactID", "CustomerID", _
        "MaintenanceNumber", "MaintenanceMachine", "MaintenanceFilterType", _
        "MaintenanceAirHumidity", "MaintenanceDirtyWetWgt", "MaintenanceDirtyDriedWgt", _
        "MaintenanceDirtyDriedBackPressure", "MaintenanceDirtyDriedHumidity", _
        "MaintenanceCleanDriedWgt", "MaintenanceCleanDriedBackPressure", _
        "MaintenanceCleanDriedHumidity", "MaintenanceStartHours", "MaintenanceEndHours"}

    ''' <summary>
    ''' Maps a name supplied by a caller to its bracketed column, so that filter and sort text can
    ''' reach the SQL only as one of the listed names. For example, "customerid" matches
    ''' "CustomerID" ignoring case and comes back as "[CustomerID]", while "Customer" matches
    ''' nothing and throws.
    ''' </summary>
    Private Shared Function MobileMaintenanceColumn(ByVal strName As String) As String
        ' Array.Find returns the first element the predicate accepts, or Nothing when none does.
        ' Because the comparison is ordinal and ignores case, "CUSTOMERID" and "CustomerId" both
        ' hit, and a Nothing or empty name equals no entry.
        Dim strColumn As String = Array.Find(astrMobileMaintenanceColumns, Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase))
        ' An unknown name stops the query here, before any command exists. When the readers call
        ' this inside their Try blocks, the caller sees this message wrapped in their own
        ' ApplicationException.
        If strColumn Is Nothing Then Throw New ApplicationException("Unknown column: " & strName)
        ' The list's spelling is returned, not the caller's, and the brackets quote it as a SQL
        ' Server identifier.
        Return "[" & strColumn & "]"
    End Function

    ''' <summary>
    ''' Turns a comma-separated sort text into a checked ORDER BY list in which every term is a
    ''' listed column, optionally followed by ASC or DESC. For example, "customerid desc,
    ''' [MaintenanceNumber]" becomes "[CustomerID] DESC, [MaintenanceNumber]". Any other shape
    ''' throws, including an empty string, a trailing comma and a three-word term.
    ''' </summary>
    Private Shared Function MobileMaintenanceOrderBy(ByVal strOrderBy As String) As String
        ' Collects the rebuilt terms so that only validated pieces are ever joined into the
        ' result.
        Dim lstTerms As New List(Of String)
        ' Each comma starts a new term, so "a,,b" or "a," yields an empty term that fails the
        ' length test below. A Nothing strOrderBy fails on this Split with a
        ' NullReferenceException.
        For Each strTerm As String In strOrderBy.Split(","c)
            ' Splitting on spaces, tabs and line breaks with empty entries removed tolerates extra
            ' whitespace. For example, " CustomerID   DESC " gives exactly two parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' A term must be a column alone or a column plus one direction word. Zero parts comes
            ' from an empty term, and three or more from text such as "CustomerID DESC X".
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' Brackets the caller may have written are stripped so that "[CustomerID]" and
            ' "CustomerID" validate alike. TrimStart and TrimEnd remove every leading '[' and
            ' trailing ']', and MobileMaintenanceColumn then adds exactly one pair back.
            Dim strItem As String = MobileMaintenanceColumn(astrParts(0).TrimStart("["c).TrimEnd("]"c))
            ' A single-part term carries no direction and is left to SQL Server's default
            ' ascending order.
            If astrParts.Length = 2 Then
                ' Only the two direction keywords are allowed in second place, compared without
                ' case, so "desc" passes and "DOWN" throws.
                If Not (astrParts(1).Equals("ASC", StringComparison.OrdinalIgnoreCase) OrElse astrParts(1).Equals("DESC", StringComparison.OrdinalIgnoreCase)) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                ' The keyword is upper-cased before it is appended, so "desc" is emitted as
                ' "DESC".
                strItem &= " " & astrParts(1).ToUpperInvariant()
            End If
            ' Terms are kept in the caller's order, which is the sort priority: the first term
            ' sorts first and later ones break ties.
            lstTerms.Add(strItem)
        Next
        ' The terms are rejoined with ", "; Join here is the Visual Basic Strings.Join over the
        ' array.
        Return Join(lstTerms.ToArray, ", ")
    End Function

    ''' <summary>
    ''' Reads matching rows into a new DataSet whose single table is named "eaMobileMaintenance".
    ''' Unlike the other readers, it gives its command no transaction, and SqlClient refuses to run
    ''' such a command on a connection with a pending local transaction, so it only works outside
    ''' one. Each parameter filters the column its name gives, using LIKE for String values and =
    ''' otherwise; with no parameters, every row is returned.
    ''' </summary>
    Friend Overloads Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet

        ' SQL building sits inside this Try along with the database call, so a rejected column
        ' name reaches the caller in the same wrapped form as a database error.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"

            ' One condition is collected per parameter. The parameter name serves both as the
            ' column selector and as the placeholder, so "@CustomerID" produces "[CustomerID] =
            ' @CustomerID" or its LIKE form.
            Dim lstParams As New List(Of String)
            ' An empty ParamArray skips this loop and leaves the condition list empty.
            For Each spParameter As SqlParameter In aspParams
                ' The name is written into the SQL text as the placeholder that the parameter
                ' added to the command fills, so it must start with '@'. A bare "CustomerID" is
                ' refused here.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' LIKE is chosen only for String values, and no wildcards are added, so the caller
                ' puts them in the value. For example, "AB%" matches asset numbers starting with
                ' AB, while a value without % or _ must match the whole text.
                If TypeOf spParameter.Value Is String Then
                    ' Trim("@"c) removes '@' from both ends of the name, leaving the bare column
                    ' name for the column-list check.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Numbers, dates and other non-string values are compared with =. A DBNull
                    ' value also takes this branch, and under SQL Server's default ANSI_NULLS
                    ' setting a comparison with NULL matches no row.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
                End If
            Next

            ' With no conditions, the statement gets no WHERE clause and returns the whole table.
            If lstParams.Count > 0 Then
                ' Conditions are joined with AND, so each extra parameter narrows the result. Two
                ' parameters give, for example, "WHERE [CustomerID] = @CustomerID AND
                ' [MobileMaintenanceNotes] LIKE @MobileMaintenanceNotes".
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data set.
                    GetRecordLike = New DataSet

                    ' Add the newly selected records to the DataSet.
                    sdaAdapter.Fill(GetRecordLike, "eaMobileMaintenance")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetRecord: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

#Region "    GetDataRow Functions"

    ''' <summary>
    ''' Returns the first row of the whole table, read inside the given transaction, or Nothing when
    ''' the table is empty. With no ORDER BY, the server decides which row comes first, so the
    ''' chosen row can differ between calls. Fill opens a closed connection and closes it again, but
    ''' a connection holding a transaction is already open and stays open.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        ' Return value.
        GetDataRow = Nothing

        ' The return value is preset to Nothing, so the only way a row comes back is the Rows(0)
        ' assignment inside. An empty result simply falls through, and every failure leaves by a
        ' throw instead.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    Using dtblData As New DataTable("eaMobileMaintenance")

                        ' Add the newly selected records to the data table.
                        sdaAdapter.Fill(dtblData)

                        ' If any records...
                        If dtblData.Rows.Count > 0 Then

                            ' Assign first row of data.
                            GetDataRow = dtblData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the first row in which every parameter's column equals its value, within the given
    ''' transaction, or Nothing when no row matches. Here even string values are compared with =, so
    ''' a '%' in a value is an ordinary character rather than a wildcard.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Return value.
        GetDataRow = Nothing

        ' Because name validation runs inside this Try, an "Unknown column" error is wrapped with
        ' the GetDataRow prefix like any database error.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"

            ' Builds "[Column] = @Column" for each parameter. Names are checked for the leading
            ' '@' and against the column list before the command is created.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' The '@' is required because the same name is both the placeholder in the text
                ' and the key under which the parameter is added.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Every condition uses =, so, for example, @MobileMaintenanceNotes with value "x%"
                ' matches only notes that read exactly "x%".
                lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
            Next

            ' An empty parameter array leaves out the WHERE clause, and this overload then returns
            ' the same row as the parameterless GetDataRow.
            If lstParams.Count > 0 Then
                ' Joined with AND, every condition must hold for a row to be picked.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    Using dtblData As New DataTable("eaMobileMaintenance")

                        ' Add the newly selected records to the data table.
                        sdaAdapter.Fill(dtblData)

                        ' If any records...
                        If dtblData.Rows.Count > 0 Then

                            ' Assign first row of data.
                            GetDataRow = dtblData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Works like the parameterised GetDataRow, but String values are matched with LIKE. This lets
    ''' the first row whose asset number fits "AB%" be fetched, while non-string values still use =.
    ''' It returns Nothing when no row fits, and without ORDER BY the server picks which of several
    ''' fitting rows comes first.
    ''' </summary>
    Friend Overloads Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Return value.
        GetDataRowLike = Nothing

        ' The return value was preset to Nothing above, and both the validation and the query sit
        ' inside this Try.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"

            ' One condition is built per parameter, with the operator picked from the runtime type
            ' of the parameter's Value.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' A name without '@' is refused here, before it can be written into the text as a
                ' placeholder.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' TypeOf ... Is String is false for DBNull and for Nothing, so those values take
                ' the = branch.
                If TypeOf spParameter.Value Is String Then
                    ' Any % or _ wildcards must already be inside the value; none are added here.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Non-string values, such as an Int64 ID or a DateTime, keep exact equality.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
                End If
            Next

            ' No parameters means no WHERE clause, so the first row of the unfiltered table is
            ' returned.
            If lstParams.Count > 0 Then
                ' All conditions must hold at once because they are joined with AND.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    Using dtblData As New DataTable("eaMobileMaintenance")

                        ' Add the newly selected records to the data table.
                        sdaAdapter.Fill(dtblData)

                        ' If any records...
                        If dtblData.Rows.Count > 0 Then

                            ' Assign first row of data.
                            GetDataRowLike = dtblData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Fetches the row with the given MobileMaintenanceID inside the transaction, or Nothing when
    ''' there is none. The WHERE clause is fixed text and the ID travels only as a parameter.
    ''' AddWithValue infers the SQL type from the Int64 argument, which maps to BigInt.
    ''' </summary>
    Friend Overloads Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileMaintenanceID As Int64) As DataRow
        ' Return value.
        GetDataRow = Nothing

        ' The result stays Nothing unless Fill returns at least one row.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance] " & _
                                   "WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    Using dtblData As New DataTable("eaMobileMaintenance")

                        ' Add the newly selected records to the data table.
                        sdaAdapter.Fill(dtblData)

                        ' If any records...
                        If dtblData.Rows.Count > 0 Then

                            ' Assign first row of data.
                            GetDataRow = dtblData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataRow: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

#End Region


#Region "    GetDataTable Functions"

    ''' <summary>
    ''' Reads every row of the table into a new DataTable named "eaMobileMaintenance" within the
    ''' given transaction. An empty table gives a DataTable with no rows, never Nothing, because the
    ''' table is created before Fill runs.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Unlike the GetDataRow readers, the result is not preset. The DataTable is assigned
        ' before Fill, and every other path ends in a throw.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTable = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Reads all rows ordered by strOrderBy, for example "MaintenanceNumber DESC,
    ''' MobileMaintenanceID". The sort text is checked by MobileMaintenanceOrderBy while the SQL
    ''' string is built, so a bad term fails before any command exists, and the error arrives
    ''' wrapped with the GetDataTable prefix.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' An empty or Nothing strOrderBy is not treated as "no sort"; it fails inside this Try.
        ' Callers wanting unsorted rows use GetDataTable instead.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance] ORDER BY " & MobileMaintenanceOrderBy(strOrderBy)

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTableSort = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function


    ''' <summary>
    ''' Reads all rows in which every parameter's column equals its value, inside the given
    ''' transaction, and returns the whole table when no parameters are passed. Only the checked
    ''' column names enter the SQL text; values stay in the parameters.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"
            ' Builds the equality conditions. A name such as "@Bogus" is rejected by
            ' MobileMaintenanceColumn while the text is still being assembled.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' A name such as "CustomerID" without the '@' is refused here rather than
                ' producing a condition with no placeholder.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' For example, "@ContactID" with value 7 produces "[ContactID] = @ContactID", and
                ' the value 7 reaches the server only through the parameter.
                lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
            Next

            ' With no conditions, the SELECT stays unfiltered.
            If lstParams.Count > 0 Then
                ' The AND join means every parameter narrows the set; none widens it.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTable = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function
    ''' <summary>
    ''' Combines the equality filter of the parameterised GetDataTable with the checked ORDER BY of
    ''' GetDataTableSort in one statement run within the transaction. An empty parameter array gives
    ''' the same result as GetDataTableSort alone.
    ''' </summary>
    Friend Overloads Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Both name validation and sort validation happen inside this Try, so either kind of
        ' rejection is reported through the wrapped exception.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"
            ' Conditions are collected first because the WHERE text has to be complete before the
            ' ORDER BY is appended.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' The '@' check guards the placeholder the name becomes in the text.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' Each parameter adds an exact = test; strings get no LIKE treatment in this
                ' overload.
                lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
            Next

            ' With no conditions, the WHERE clause is skipped and the ORDER BY follows FROM
            ' directly.
            If lstParams.Count > 0 Then
                ' For example, two parameters produce "WHERE [CustomerID] = @CustomerID AND
                ' [ConditionID] = @ConditionID".
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' SQL requires ORDER BY after WHERE, so this append must come last. With "@CustomerID"
            ' and the sort "MaintenanceNumber", the tail reads "WHERE [CustomerID] = @CustomerID
            ' ORDER BY [MaintenanceNumber]".
            strSQL &= " ORDER BY " & MobileMaintenanceOrderBy(strOrderBy)

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTableSort = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    Friend Overloads Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filter text is assembled inside this Try, so a rejected name is wrapped like a database
        ' error.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"
            ' One condition per parameter, with LIKE or = chosen by the runtime type of its Value.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' A name lacking '@' is refused before anything reaches the server.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' The test is on the value's type, not the column's, so a numeric column given a
                ' String value is compared with LIKE, and SQL Server converts between the two as
                ' it sees fit.
                If TypeOf spParameter.Value Is String Then
                    ' Wildcards come only from the caller's value; with none, LIKE needs the whole
                    ' text to match.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " LIKE " & spParameter.ParameterName)
                Else
                    ' DBNull, numbers and dates all take this = branch.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
                End If
            Next

            ' No parameters means the whole table is returned.
            If lstParams.Count > 0 Then
                ' The AND join requires a row to fit every pattern and every equality.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTableLike = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function
    Friend Overloads Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filter and sort validation both run inside this Try, before the command is created.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance]"
            ' The conditions must be finished before the ORDER BY is added.
            Dim lstParams As New List(Of String)
            For Each spParameter As SqlParameter In aspParams
                ' Names without '@' are rejected, because the name is written into the text as the
                ' placeholder.
                If Not spParameter.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                ' String values get LIKE; everything else, including DBNull, gets =.
                If TypeOf spParameter.Value Is String Then
                    ' As in GetDataTableLike, the caller supplies any wildcards inside the value.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " LIKE " & spParameter.ParameterName)
                Else
                    ' Non-string values keep exact matches.
                    lstParams.Add(MobileMaintenanceColumn(spParameter.ParameterName.Trim("@"c)) & " = " & spParameter.ParameterName)
                End If
            Next

            ' With no parameters, the statement is just the sorted full table, the same as
            ' GetDataTableSort.
            If lstParams.Count > 0 Then
                ' The AND join makes every condition required.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")

            End If

            ' This append comes after WHERE because SQL expects ORDER BY last. A bad sort term
            ' throws here, after the filter names have already passed.
            strSQL &= " ORDER BY " & MobileMaintenanceOrderBy(strOrderBy)

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddRange(aspParams)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTableLikeSort = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose MobileMaintenanceID equals the argument as a DataTable, empty rather
    ''' than Nothing when none match, so callers test Rows.Count instead of checking for Nothing.
    ''' The ID is sent as an Int64 parameter against fixed WHERE text.
    ''' </summary>
    Friend Overloads Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal lngMobileMaintenanceID As Int64) As DataTable
        ' The DataTable is created before Fill inside this Try, so a normal return always carries
        ' a table.
        Try
            ' Define the SQL statement.
            Dim strSQL As String = _
                                   "SELECT " & _
                                   "[MobileMaintenanceID], " & _
                                   "[MobileMaintenanceAssetNo], " & _
                                   "[MobileMaintenanceNotes], " & _
                                   "[MobileMaintenanceCompletionDate], " & _
                                   "[ConditionID], " & _
                                   "[ContactID], " & _
                                   "[CustomerID], " & _
                                   "[MaintenanceNumber], " & _
                                   "[MaintenanceMachine], " & _
                                   "[MaintenanceFilterType], " & _
                                   "[MaintenanceAirHumidity], " & _
                                   "[MaintenanceDirtyWetWgt], " & _
                                   "[MaintenanceDirtyDriedWgt], " & _
                                   "[MaintenanceDirtyDriedBackPressure], " & _
                                   "[MaintenanceDirtyDriedHumidity], " & _
                                   "[MaintenanceCleanDriedWgt], " & _
                                   "[MaintenanceCleanDriedBackPressure], " & _
                                   "[MaintenanceCleanDriedHumidity], " & _
                                   "[MaintenanceStartHours], " & _
                                   "[MaintenanceEndHours] " & _
                                   "FROM [eaMobileMaintenance] " & _
                                   "WHERE [MobileMaintenanceID] = @MobileMaintenanceID"

            ' Create a SqlCommand.
            Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters.
                cmdToExecute.Parameters.AddWithValue("@MobileMaintenanceID", lngMobileMaintenanceID)

                ' Retreive records.
                Using sdaAdapter As New SqlDataAdapter(cmdToExecute)

                    ' Create a new data table.
                    GetDataTable = New DataTable("eaMobileMaintenance")

                    ' Add the newly selected records to the data table.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' This is normal when object is unloaded, so just rethrow.
            Throw

        Catch ex As Exception

            ' Throw new application exception, but include current exception
            ' as inner exception which will provide the most insight.
            Throw New ApplicationException("clseaMobileMaintenance.GetDataTable: Error retrieving data from table ""eaMobileMaintenance"": " & ex.Message, ex)

        End Try

    End Function

#End Region


End Class
