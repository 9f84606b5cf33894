' Reads, filters, sorts and deletes rows of the xForms table in SQL Server, filling a typed
' clsDsxForms DataSet through the clsDtxForms table type defined at the end. Every query method
' builds one SELECT over the same nine columns, optionally adds a WHERE clause built from the
' caller's SqlParameter names and an ORDER BY passed through SafeOrderBy, then fills table
' "xForms" on the caller's connection and transaction. Failures other than ThreadAbortException
' come back wrapped in ApplicationException with the inner exception kept. The two Check functions
' run their own readers and let errors pass through unwrapped.
Option Strict On

Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsxForms

    ''' <summary>
    ''' Guards the one piece of SQL text that callers pass in raw. Only a comma-separated list of
    ''' column names, each with an optional ASC or DESC, is let through, so "FormsName,
    ''' [FormsObjectName] DESC" passes. Semicolons, quotes, dashes and parentheses are rejected,
    ''' which also rules out expressions and function calls. Nothing throws here, and blank text
    ''' comes back as a constant sort, so ORDER BY always has an expression.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' Blank or whitespace-only text, such as "" or "   ", becomes the constant expression
        ' "(SELECT NULL)", so the ORDER BY suffix is still valid SQL while the row order stays
        ' unspecified.
        If strOrderBy IsNot Nothing AndAlso strOrderBy.Trim().Length = 0 Then Return "(SELECT NULL)"
        ' A Nothing argument and any text the pattern rejects both throw here. The pattern accepts
        ' plain word identifiers or bracketed names made of word characters and spaces, optionally
        ' dotted, each with an optional ASC or DESC, separated by commas. So "FormsName DESC,
        ' [Forms Object].x" matches, while "FormsName; DROP" fails at the semicolon.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' Text that passes is returned exactly as given, untrimmed, and is then concatenated
        ' straight into the ORDER BY clause.
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Returns every row of xForms with no filter or order. The command is enlisted in the supplied
    ''' transaction, so the caller's connection must already be open and must belong to that
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    ' Fill loads the rows into the DataSet table named "xForms", so the typed
                    ' clsDsxForms must expose a table under that exact name.
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is, so it is never wrapped in the
            ' ApplicationException below.
            Throw
        Catch ex As Exception
            ' ds is only assigned inside the Try, but every failure path throws here, so the
            ' Return below is reached only after a successful fill.
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Same query as the unfiltered GetDataSet, with an ORDER BY taken from strOrderBy. A rejected
    ''' sort string throws inside the Try and reaches the caller wrapped in ApplicationException.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Builds an equality filter from the parameters themselves: each parameter name, minus its
    ''' '@', is taken as the column name. With no parameters there is no WHERE clause, and every row
    ''' is returned.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                ' A name without a leading '@' throws before any SQL is sent. This keeps the
                ' column name in the text tied to the placeholder the command binds.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Trim strips '@' from both ends, and each ']' is doubled so the name stays inside
                ' its brackets. For example, "@FormsName" yields "[FormsName] = @FormsName", and
                ' "@a]b" yields "[a]]b] = @a]b".
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' All conditions are joined with AND, so a row must match every parameter. Two
                ' parameters give "WHERE [FormsName] = @FormsName AND [AccessID] = @AccessID".
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are attached to this command, so their
                ' names and values must match the placeholders written into the WHERE clause
                ' above.
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Same filter as the parameterised GetDataSet, followed by ORDER BY. The WHERE part must come
    ''' before ORDER BY in the SQL text, which is why the sort is appended last.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' The sort string is checked by SafeOrderBy after the WHERE text has been built, so a
            ' bad sort string still throws before the command executes.
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Filters like the parameterised GetDataSet, except that string values are compared with LIKE.
    ''' The caller therefore supplies any wildcards in the value itself.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' The choice depends on the runtime type of Value. A String value such as "Main%"
                ' on "@FormsName" gives "[FormsName] LIKE @FormsName", which matches names
                ' starting with "Main". A Guid or Integer value keeps "=".
                If TypeOf sp.Value Is String Then
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] LIKE " & sp.ParameterName)
                Else
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Combines the LIKE-or-equals filter of GetDataSetLike with an ORDER BY checked by SafeOrderBy
    ''' and appended after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf sp.Value Is String Then
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] LIKE " & sp.ParameterName)
                Else
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            strSQL = strSQL & " ORDER BY " & SafeOrderBy(strOrderBy)
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fetches the rows whose FormsID equals the given Guid. AddWithValue infers the parameter type
    ''' from the Guid value.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidFormsID As Guid) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@FormsID", guidFormsID)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetDataSet: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet with a Guid and differs only in the text of the wrapped
    ''' error message. The result is a DataSet, which is empty when no row has that ID.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidFormsID As Guid) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms] WHERE [FormsID] = @FormsID"
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@FormsID", guidFormsID)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Uses the same equality filter as the parameterised GetDataSet. Nothing limits the result to
    ''' one row, so every matching row is filled.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Uses the same LIKE-for-strings, equals-for-others filter as GetDataSetLike, and labels
    ''' errors as coming from GetRecord.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDsxForms
        Dim ds As clsDsxForms
        Try
            Dim strSQL As String
            Dim sp As SqlParameter
            Dim lstWhere As New List(Of String)
            strSQL = "SELECT [FormsID], [FormsName], [FormsObjectName], [FormsObjectProperty], [FormsObjectValue], [FormsMachineName], [AccessID], [FormsDisplayName], [FormsObjectDisplayName] FROM [xForms]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                If TypeOf sp.Value Is String Then
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] LIKE " & sp.ParameterName)
                Else
                    lstWhere.Add("[" & sp.ParameterName.Trim("@"c).Replace("]", "]]") & "] = " & sp.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New clsDsxForms()
                    da.Fill(ds, "xForms")
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.GetRecord: Error retrieving data from table ""xForms"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Opens its own connection from ApplicationVariables.gConnectionString and runs outside any
    ''' transaction, so the delete commits on its own. The affected-row count is discarded, so an ID
    ''' with no matching row completes without error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidFormsID As Guid)
        Try
            Dim strSQL As String = "DELETE FROM [xForms] WHERE [FormsID] = @FormsID"
            Using cnn As New SqlConnection(ApplicationVariables.gConnectionString)
                cnn.Open()
                Using cmd As New SqlCommand(strSQL, cnn)
                    cmd.Parameters.AddWithValue("@FormsID", guidFormsID)
                    cmd.ExecuteNonQuery()
                End Using
                ' The explicit Close comes before the Using disposal. An exception from the delete
                ' skips it, but disposal at the end of the Using still releases the connection.
                cnn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.Delete: Error deleting data from table ""xForms"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a connection the caller has already opened and attaches no transaction. If that
    ''' connection has a pending local transaction, SqlCommand refuses to execute, so the overload
    ''' that takes a transaction must be used then.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidFormsID As Guid)
        Try
            Dim strSQL As String = "DELETE FROM [xForms] WHERE [FormsID] = @FormsID"
            Using cmd As New SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@FormsID", guidFormsID)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.Delete: Error deleting data from table ""xForms"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes inside the caller's transaction, so the row is removed only when the caller commits.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidFormsID As Guid)
        Try
            Dim strSQL As String = "DELETE FROM [xForms] WHERE [FormsID] = @FormsID"
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@FormsID", guidFormsID)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxForms.Delete: Error deleting data from table ""xForms"": " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one xForms row has this FormsName. It has no Try block, so
    ''' connection or SQL errors reach the caller unwrapped, and cnn must already be open.
    ''' </summary>
    Friend Shared Function CheckIfAlreadyPopulated(ByVal cnn As SqlConnection, ByVal strFormName As String) As Boolean
        Dim strSQL As String
        Dim blnFound As Boolean = False
        strSQL = "SELECT FormsName FROM xForms WHERE (FormsName = @FormsName)"
        Using cmd As New SqlCommand(strSQL, cnn)
            ' AddWithValue already stores strFormName, and the chained assignment writes the same
            ' value again.
            cmd.Parameters.AddWithValue("@FormsName", strFormName).Value = strFormName
            Using dr As SqlDataReader = cmd.ExecuteReader()
                ' The loop reads every matching row, but any single row is enough to set the flag.
                While dr.Read()
                    blnFound = True
                End While
                dr.Close()
            End Using
        End Using
        Return blnFound
    End Function

    ''' <summary>
    ''' Returns True when a row exists for this exact pair of form name and object name. Both
    ''' parameters must match, because the conditions are joined with AND.
    ''' </summary>
    Friend Shared Function CheckControl(ByVal cnn As SqlConnection, ByVal strFormName As String, ByVal strObjectName As String) As Boolean
        Dim strSQL As String
        Dim blnFound As Boolean = False
        strSQL = "SELECT FormsName FROM xForms WHERE (FormsName = @FormsName) AND (FormsObjectName = @FormsObjectName)"
        Using cmd As New SqlCommand(strSQL, cnn)
            cmd.Parameters.AddWithValue("@FormsName", strFormName).Value = strFormName
            cmd.Parameters.AddWithValue("@FormsObjectName", strObjectName).Value = strObjectName
            Using dr As SqlDataReader = cmd.ExecuteReader()
                While dr.Read()
                    blnFound = True
                End While
                dr.Close()
            End Using
        End Using
        Return blnFound
    End Function

    Partial Friend Class clsDtxForms
        Inherits TypedTableBase(Of clsDrxForms)
        ''' <summary>
        ''' These column fields back the read-only Column properties below, which return Nothing
        ''' until the fields are assigned.
        ''' </summary>
        Private m_dcFormsID As DataColumn
        Private m_dcFormsName As DataColumn
        Private m_dcFormsObjectName As DataColumn
        Private m_dcFormsObjectProperty As DataColumn
        Private m_dcFormsObjectValue As DataColumn
        Private m_dcFormsMachineName As DataColumn
        Private m_dcAccessID As DataColumn
        Private m_dcFormsDisplayName As DataColumn
        Private m_dcFormsObjectDisplayName As DataColumn
        ''' <summary>
        ''' The table name is set first. Column setup then runs between BeginInit and EndInit, so
        ''' DataTable defers its initialisation work until EndInit.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.TableName = "xForms"
            Me.BeginInit()
            InitClass()
            Me.EndInit()
        End Sub
        ''' <summary>
        ''' Copies only table-level settings from an existing table, not its columns or rows.
        ''' table.DataSet is read unconditionally, so the source table must belong to a DataSet.
        ''' </summary>
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only when the source table
            ' overrides its DataSet's value. A table that inherits these settings keeps inheriting
            ' them.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        ''' <summary>
        ''' The base constructor restores the table from serialized data, and InitVars is then
        ''' called to bind the column fields to the restored columns.
        ''' </summary>
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        Public ReadOnly Property FormsIDColumn() As DataColumn
            Get
                Return Me.m_dcFormsID
            End Get
        End Property

        Public ReadOnly Property FormsNameColumn() As DataColumn
            Get
                Return Me.m_dcFormsName
            End Get
        End Property

        Public ReadOnly Property FormsObjectNameColumn() As DataColumn
            Get
                Return Me.m_dcFormsObjectName
            End Get
        End Property

        Public ReadOnly Property FormsObjectPropertyColumn() As DataColumn
            Get
                Return Me.m_dcFormsObjectProperty
            End Get
        End Property

        Public ReadOnly Property FormsObjectValueColumn() As DataColumn
            Get
                Return Me.m_dcFormsObjectValue
            End Get
        End Property

        Public ReadOnly Property FormsMachineNameColumn() As DataColumn
            Get
                Return Me.m_dcFormsMachineName
            End Get
        End Property

        Public ReadOnly Property AccessIDColumn() As DataColumn
            Get
                Return Me.m_dcAccessID
            End Get
        End Property

        Public ReadOnly Property FormsDisplayNameColumn() As DataColumn
            Get
                Return Me.m_dcFormsDisplayName
            End Get
        End Property

        Public ReadOnly Property FormsObjectDisplayNameColumn() As DataColumn
            Get
                Return Me.m_dcFormsObjectDisplayName
            End Get
        End Property

        ''' <summary>
        ''' Row count of this table, read from Rows on every call.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the DataRow at the index to clsDrxForms. An index outside 0 to Count - 1 fails in
        ''' Rows, and a row of another type fails the cast.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As clsDrxForms
            Get
                Return CType(Me.Rows(index), clsDrxForms)
            End Get
        End Property

        ''' <summary>
        ''' Both row-change events use the xFormsRowChangeEventHandler delegate, so handlers receive
        ''' row-change notifications typed for this table.
        ''' </summary>
        Public Event xFormsRowChanging As xFormsRowChangeEventHandler
        Public Event xFormsRowChanged As xFormsRowChangeEventHandler
    End Class

End Class
