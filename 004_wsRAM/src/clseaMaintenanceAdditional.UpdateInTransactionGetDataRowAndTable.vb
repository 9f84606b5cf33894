' Reads and updates rows of the eaMaintenanceAdditional table through ADO.NET. The Update
' overloads run a parameterized UPDATE keyed on MaintenanceAdditionalID on a connection the caller
' supplies and has opened, optionally inside the caller's SqlTransaction. They take the new values
' from a DataRow, from typed arguments, or from SqlParameters whose names double as column names.
' The read methods each open their own connection from ApplicationVariables.gConnectionString and
' select the same eight columns. They return the first matching DataRow or a whole DataTable,
' filtered by conditions built from parameter names and optionally ordered by the text
' BuildOrderBy returns. Rows from the readers carry the column names that the DataRow-based Update
' overloads read back, and every method rethrows a ThreadAbortException unchanged while wrapping
' any other failure in an ApplicationException naming the method and table.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient


Partial Friend NotInheritable Class clseaMaintenanceAdditional

#Region "Class Methods"

    ''' <summary>
    ''' Writes the seven data columns of drRow to the record whose MaintenanceAdditionalID equals
    ''' the row's own ID cell, on the caller's connection and with no transaction. The connection
    ''' must already be open, because ExecuteNonQuery does not open it. drRow must have all eight
    ''' column names, as rows from the GetDataRow methods do; a missing column makes Item throw, and
    ''' that surfaces as the wrapped ApplicationException. The affected-row count is discarded, so
    ''' an ID that matches no record finishes without any error.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal drRow As DataRow)

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL UPDATE statement
            strSQL = "UPDATE [eaMaintenanceAdditional] SET " & _
                        "[AdditionalDateTime] = @AdditionalDateTime, " & _
                        "[MaintenanceDateTime] = @MaintenanceDateTime, " & _
                        "[AssetID] = @AssetID, " & _
                        "[AdditionalNote] = @AdditionalNote, " & _
                        "[AdditionalGroupID] = @AdditionalGroupID, " & _
                        "[AdditionalAction] = @AdditionalAction, " & _
                        "[AdditionalAssignTo] = @AdditionalAssignTo WHERE " & _
                            "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Create Command
            Using cmdToExecute As New SqlCommand(strSQL, scConnection)

                'Set Parameters
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow.Item("MaintenanceAdditionalID")
                ' Cells are passed exactly as stored, so a DBNull cell writes NULL to its column;
                ' unlike the typed overload, no mapping from Nothing to DBNull is needed here.
                cmdToExecute.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                cmdToExecute.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                cmdToExecute.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                cmdToExecute.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                cmdToExecute.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                cmdToExecute.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                cmdToExecute.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")

                'Execute query
                cmdToExecute.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            ' Caught ahead of the general handler so that a thread abort passes up as itself
            ' instead of being wrapped as an ordinary data error.
            Throw

        Catch ex As Exception

            ' The original exception is kept as InnerException and its message gets a method and
            ' table prefix, so callers can catch ApplicationException whether the failure came
            ' from the server or from reading drRow.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Update: Error updating record " & _
                                                    "in table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates only the columns named by aspParams, leaving all other columns of the record
    ''' untouched, on the caller's open connection with no transaction. Each parameter name minus
    ''' its leading @ serves as the column name, while the value, type and size come from the
    ''' caller's parameter object, so columns outside the fixed list can also be targeted.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal guidMaintenanceAdditionalID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        ' Collects one "[Column] = @Column" fragment per parameter, in argument order. With an
        ' empty aspParams the list stays empty, the statement becomes "SET  WHERE ...", and the
        ' server rejects it, so at least one parameter is required.
        Dim alstFields As New List(Of String)

        Try

            'Set SQL UPDATE statement
            For Each spRow As SqlParameter In aspParams
                ' A name without @ is refused because the same name is used both as the
                ' placeholder and, trimmed, as the column. This exception is thrown inside the
                ' Try, so the general handler below catches it and wraps it again behind the
                ' Update prefix.
                If spRow.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                ' TrimStart removes every leading @, so @AdditionalNote yields "[AdditionalNote] =
                ' @AdditionalNote". The brackets only quote the name; whether such a column exists
                ' is checked by the server when the statement runs.
                alstFields.Add("[" & spRow.ParameterName.TrimStart("@"c) & "] = " & spRow.ParameterName)
            Next


            'Set SQL UPDATE statement
            strSQL = "UPDATE [eaMaintenanceAdditional] SET " & _
                        String.Join(", ", alstFields.ToArray) & " WHERE " & _
                        "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Create Command
            Using cmdToExecute As New SqlCommand(strSQL, scConnection)

                'Set Parameters
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' The key is bound from guidMaintenanceAdditionalID before AddRange attaches the
                ' caller's own SqlParameter objects, which are sent as built. An SqlParameter that
                ' already belongs to another command's collection cannot be added, so each call
                ' needs parameter objects not in use elsewhere.
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute query
                cmdToExecute.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            ' Same wrapping as the other overloads, so the caller cannot tell a name-check failure
            ' from a server error except through the nested message or InnerException.
            Throw New System.ApplicationException("clseaMaintenanceAdditional.Update: Error updating record " & _
                                                    "in table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Same full-record UPDATE as the DataRow overloads, but the values come from typed arguments
    ''' and the command is enlisted in stTransaction, which must belong to scConnection. SqlClient
    ''' refuses to run a command on a connection that has a pending local transaction unless the
    ''' command carries that transaction. Nothing is committed or rolled back here; the caller who
    ''' owns the transaction decides that after this returns or throws.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMaintenanceAdditionalID As Guid, _
                             ByVal dtAdditionalDateTime As DateTime?, _
                             ByVal dtMaintenanceDateTime As DateTime?, _
                             ByVal decAssetID As Decimal?, _
                             ByVal strAdditionalNote As String, _
                             ByVal guidAdditionalGroupID As Guid?, _
                             ByVal strAdditionalAction As String, _
                             ByVal strAdditionalAssignTo As String)

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL UPDATE statement
            strSQL = "UPDATE [eaMaintenanceAdditional] SET " & _
                        "[AdditionalDateTime] = @AdditionalDateTime, " & _
                        "[MaintenanceDateTime] = @MaintenanceDateTime, " & _
                        "[AssetID] = @AssetID, " & _
                        "[AdditionalNote] = @AdditionalNote, " & _
                        "[AdditionalGroupID] = @AdditionalGroupID, " & _
                        "[AdditionalAction] = @AdditionalAction, " & _
                        "[AdditionalAssignTo] = @AdditionalAssignTo WHERE " & _
                            "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Create Command
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

                'Set Parameters
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' Each nullable argument maps Nothing to DBNull.Value, so passing Nothing clears
                ' that column to NULL rather than leaving it unchanged; to change only some
                ' columns, use the ParamArray overloads instead.
                If dtAdditionalDateTime Is Nothing Then
                    cmdToExecute.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' A DateTime? that has a value is boxed as its plain DateTime, which the
                    ' DateTime parameter type accepts.
                    cmdToExecute.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = dtAdditionalDateTime
                End If
                If dtMaintenanceDateTime Is Nothing Then
                    cmdToExecute.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = dtMaintenanceDateTime
                End If
                ' AssetID follows the same rule: Nothing writes NULL, and any value is sent
                ' through the Decimal-typed parameter.
                If decAssetID Is Nothing Then
                    cmdToExecute.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = decAssetID
                End If
                ' For the string columns only Nothing becomes NULL; any other string is written
                ' exactly as given, with no trimming.
                If strAdditionalNote Is Nothing Then
                    cmdToExecute.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = strAdditionalNote
                End If
                ' The group ID uses the same rule as the other nullable arguments: Nothing clears
                ' the column, and any Guid replaces it.
                If guidAdditionalGroupID Is Nothing Then
                    cmdToExecute.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = guidAdditionalGroupID
                End If
                If strAdditionalAction Is Nothing Then
                    cmdToExecute.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = strAdditionalAction
                End If
                If strAdditionalAssignTo Is Nothing Then
                    cmdToExecute.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdToExecute.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = strAdditionalAssignTo
                End If

                'Execute query
                cmdToExecute.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.Update: Error updating record " & _
                                                    "in table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-enlisted twin of the first DataRow overload. It uses the same statement and
    ''' reads the same cells, with the command bound to stTransaction so it can run while that
    ''' transaction is open on scConnection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal drRow As DataRow)

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL UPDATE statement
            strSQL = "UPDATE [eaMaintenanceAdditional] SET " & _
                        "[AdditionalDateTime] = @AdditionalDateTime, " & _
                        "[MaintenanceDateTime] = @MaintenanceDateTime, " & _
                        "[AssetID] = @AssetID, " & _
                        "[AdditionalNote] = @AdditionalNote, " & _
                        "[AdditionalGroupID] = @AdditionalGroupID, " & _
                        "[AdditionalAction] = @AdditionalAction, " & _
                        "[AdditionalAssignTo] = @AdditionalAssignTo WHERE " & _
                            "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Create Command
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

                'Set Parameters
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = drRow.Item("MaintenanceAdditionalID")
                ' The key comes from the row's own MaintenanceAdditionalID cell, so editing that
                ' cell in the row makes the update target a different record. The other cells,
                ' including DBNull ones, are written unchanged.
                cmdToExecute.Parameters.Add("@AdditionalDateTime", SqlDbType.DateTime).Value = drRow.Item("AdditionalDateTime")
                cmdToExecute.Parameters.Add("@MaintenanceDateTime", SqlDbType.DateTime).Value = drRow.Item("MaintenanceDateTime")
                cmdToExecute.Parameters.Add("@AssetID", SqlDbType.Decimal).Value = drRow.Item("AssetID")
                cmdToExecute.Parameters.Add("@AdditionalNote", SqlDbType.NVarChar).Value = drRow.Item("AdditionalNote")
                cmdToExecute.Parameters.Add("@AdditionalGroupID", SqlDbType.UniqueIdentifier).Value = drRow.Item("AdditionalGroupID")
                cmdToExecute.Parameters.Add("@AdditionalAction", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAction")
                cmdToExecute.Parameters.Add("@AdditionalAssignTo", SqlDbType.NVarChar).Value = drRow.Item("AdditionalAssignTo")

                'Execute query
                cmdToExecute.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.Update: Error updating record " & _
                                                    "in table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Transaction-enlisted form of the partial update. It builds the same SET list from aspParams
    ''' and binds the command to stTransaction, so the caller decides whether the change is
    ''' committed.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, _
                             ByVal stTransaction As SqlTransaction, _
                             ByVal guidMaintenanceAdditionalID As Guid, _
                             ByVal ParamArray aspParams() As SqlParameter)

        Dim strSQL As String
        Dim alstFields As New List(Of String)

        Try

            'Set SQL UPDATE statement
            For Each spRow As SqlParameter In aspParams
                ' A name must start with @ because it serves both as the placeholder and, trimmed,
                ' as the column name; a rejected name is rewrapped by the general handler below.
                If spRow.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spRow.ParameterName)
                End If
                ' For example, @AdditionalAction and @AdditionalAssignTo give "SET
                ' [AdditionalAction] = @AdditionalAction, [AdditionalAssignTo] =
                ' @AdditionalAssignTo WHERE [MaintenanceAdditionalID] = @MaintenanceAdditionalID".
                alstFields.Add("[" & spRow.ParameterName.TrimStart("@"c) & "] = " & spRow.ParameterName)
            Next


            'Set SQL UPDATE statement
            strSQL = "UPDATE [eaMaintenanceAdditional] SET " & _
                        String.Join(", ", alstFields.ToArray) & " WHERE " & _
                        "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Create Command
            Using cmdToExecute As New SqlCommand(strSQL, scConnection, stTransaction)

                'Set Parameters
                cmdToExecute.Parameters.Add("@MaintenanceAdditionalID", SqlDbType.UniqueIdentifier).Value = guidMaintenanceAdditionalID
                ' The caller's parameter objects join this command's collection after the key, so
                ' they cannot be reused in another command's collection until they are removed
                ' from this one.
                cmdToExecute.Parameters.AddRange(aspParams)

                'Execute query
                cmdToExecute.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.Update: Error updating record " & _
                                                    "in table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Reads the whole table and returns its first row, or Nothing when the table is empty. With no
    ''' WHERE or ORDER BY, the server decides which row comes first, and every row is transferred to
    ''' keep just one.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow

        Dim drDataRow As DataRow = Nothing

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Read methods open their own connection from
                ' ApplicationVariables.gConnectionString instead of taking the caller's, so they
                ' never take part in a transaction passed to the Update overloads.
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        Using dt As New DataTable("eaMaintenanceAdditional")

                            'Load DataTable
                            da.Fill(dt)

                            'Test for Returned Data
                            If dt.Rows.Count > 0 Then
                                ' The row is captured before the table's Using block ends. It
                                ' keeps its columns, which have the eight names the DataRow Update
                                ' overloads read.
                                drDataRow = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                ' Close runs only on the success path; if Open or Fill throws, End Using disposes
                ' the connection and thereby closes it.
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        ' Nothing is returned only when no row was found, because both handlers throw instead of
        ' falling through to this line.
        Return drDataRow

    End Function

    ''' <summary>
    ''' Returns the first row whose columns equal every given parameter value, with the conditions
    ''' joined by AND. With no parameters there is no WHERE, and it behaves like the parameterless
    ''' GetDataRow.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drDataRow As DataRow = Nothing

        Try

            'Initialise Variables
            Dim strSQL As String
            Dim aList As New System.Collections.Generic.List(Of String)


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Build Filter "WHERE..." Statement from the Parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips @ from both ends of the name, whereas the Update overloads use
                ' TrimStart. Parameters @AssetID and @AdditionalAction give "WHERE [AssetID] =
                ' @AssetID AND [AdditionalAction] = @AdditionalAction".
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Assign Filter "WHERE..." Statement if Parameters specified
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")


            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Parameter values are bound on the command below, so only names, never values,
                ' enter the SQL text.
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Parameters
                    cmdCommand.Parameters.AddRange(aspParams)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        Using dt As New DataTable("eaMaintenanceAdditional")

                            'Load DataTable
                            da.Fill(dt)

                            'Test for Returned Data
                            If dt.Rows.Count > 0 Then
                                ' Several records may match, but only the first one returned is
                                ' kept and the rest are dropped without any signal.
                                drDataRow = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlParameter) As DataRow

        Dim drDataRow As DataRow = Nothing

        Try

            'Initialise Variables
            Dim strSQL As String
            Dim aList As New System.Collections.Generic.List(Of String)


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Build Filter "WHERE..." Statement from the Parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The operator depends on the runtime type of Value. A Guid, DateTime or Decimal
                ' gets "=", and a Value of Nothing or DBNull is not a String either, so it also
                ' gets "=".
                If TypeOf spParam.Value Is String Then
                    ' For example, @AdditionalNote holding "%pump%" becomes "[AdditionalNote] LIKE
                    ' @AdditionalNote", ANDed with any other conditions.
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Assign Filter "WHERE..." Statement if Parameters specified
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")


            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Parameters
                    cmdCommand.Parameters.AddRange(aspParams)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        Using dt As New DataTable("eaMaintenanceAdditional")

                            'Load DataTable
                            da.Fill(dt)

                            'Test for Returned Data
                            If dt.Rows.Count > 0 Then
                                ' As in the other row readers, only the first of possibly many
                                ' matching rows is returned.
                                drDataRow = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Fetches the single record with this key, or Nothing when no record has it. The key is bound
    ''' with AddWithValue, which infers UniqueIdentifier from the Guid argument.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal guidMaintenanceAdditionalID As Guid) As DataRow

        Dim drDataRow As DataRow = Nothing

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional] WHERE " & _
                        "[MaintenanceAdditionalID] = @MaintenanceAdditionalID"

            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Parameters
                    cmdCommand.Parameters.AddWithValue("@MaintenanceAdditionalID", guidMaintenanceAdditionalID)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        Using dt As New DataTable("eaMaintenanceAdditional")

                            'Load DataTable
                            da.Fill(dt)

                            'Test for Returned Data
                            If dt.Rows.Count > 0 Then
                                ' The key is expected to be unique, so at most one row should come
                                ' back; the first is taken in any case.
                                drDataRow = dt.Rows(0)
                            End If

                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataRow: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Loads every row of the table into a new DataTable that the caller then owns, and returns an
    ''' empty table, not Nothing, when there are no rows. Unlike the row readers, the table is not
    ''' placed in a Using block, because it is the return value.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable

        ' The table is assigned only inside the Try. Any failure before that point ends in a
        ' thrown exception, so the Return below only ever sees an assigned table.
        Dim dtDataTable As DataTable

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        dtDataTable = New DataTable("eaMaintenanceAdditional")

                        'Load DataTable
                        da.Fill(dtDataTable)

                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Returns all rows ordered by whatever BuildOrderBy produces from strOrderBy. That text is
    ''' concatenated into the statement after ORDER BY rather than bound as a parameter, so the
    ''' server parses it as SQL.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As DataTable

        Dim dtDataTable As DataTable

        Try

            'Initialise Variables
            Dim strSQL As String


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional] ORDER BY " & BuildOrderBy(strOrderBy)

            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        dtDataTable = New DataTable("eaMaintenanceAdditional")

                        'Load DataTable
                        da.Fill(dtDataTable)

                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Returns all rows that match every parameter by equality. With an empty aspParams there is no
    ''' WHERE and every row comes back, unlike the partial Update overloads, whose statement fails
    ''' without parameters.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtDataTable As DataTable

        Try

            'Initialise Variables
            Dim strSQL As String
            Dim aList As New System.Collections.Generic.List(Of String)


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Build Filter "WHERE..." Statement from the Parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Column names are derived the same way as in GetDataRow, so a filter that works
                ' there returns the full set of matches here.
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Assign Filter "WHERE..." Statement if Parameters specified
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")


            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Parameters
                    cmdCommand.Parameters.AddRange(aspParams)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        dtDataTable = New DataTable("eaMaintenanceAdditional")

                        'Load DataTable
                        da.Fill(dtDataTable)

                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Filtered and sorted read: it builds the WHERE from aspParams exactly as GetDataTable does
    ''' and then appends the ORDER BY text.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As DataTable

        Dim dtDataTable As DataTable

        Try

            'Initialise Variables
            Dim strSQL As String
            Dim aList As New System.Collections.Generic.List(Of String)


            'Set SQL SELECT statement
            strSQL = "SELECT " & _
                        "[MaintenanceAdditionalID], " & _
                        "[AdditionalDateTime], " & _
                        "[MaintenanceDateTime], " & _
                        "[AssetID], " & _
                        "[AdditionalNote], " & _
                        "[AdditionalGroupID], " & _
                        "[AdditionalAction], " & _
                        "[AdditionalAssignTo] FROM " & _
                        "[eaMaintenanceAdditional]"

            'Build Filter "WHERE..." Statement from the Parameters
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aList.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Assign Filter "WHERE..." Statement if Parameters specified
            If aList.Count > 0 Then strSQL &= " WHERE " & Join(aList.ToArray, " AND ")

            ' Appended after the WHERE because SQL requires ORDER BY last. With one parameter
            ' @AssetID, the text ends "WHERE [AssetID] = @AssetID ORDER BY " followed by
            ' BuildOrderBy's result.
            strSQL &= " ORDER BY " & BuildOrderBy(strOrderBy)

            'Set Connection
            Using scConnection As New SqlConnection(ApplicationVariables.gConnectionString)
                scConnection.Open()

                'Set Command
                Using cmdCommand As New SqlCommand(strSQL, scConnection)

                    'Set Parameters
                    cmdCommand.Parameters.AddRange(aspParams)

                    'Set Adaptor
                    Using da As New SqlDataAdapter(cmdCommand)

                        'Create DataTable
                        dtDataTable = New DataTable("eaMaintenanceAdditional")

                        'Load DataTable
                        da.Fill(dtDataTable)

                    End Using
                End Using
                scConnection.Close()
            End Using


        Catch ex As System.Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New System.ApplicationException("clseaMaintenanceAdditional.GetDataTable: Error retrieving data " & _
                                                    "from table ""eaMaintenanceAdditional"": " & ex.Message, ex)

        End Try

        ' The caller owns the returned table, which is empty rather than Nothing when no row
        ' matched.
        Return dtDataTable

    End Function

#End Region

End Class
