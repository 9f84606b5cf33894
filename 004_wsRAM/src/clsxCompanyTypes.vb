#Region "Classes"
Imports System.Data.SqlClient

''' <summary>
''' Shared data access for the xCompanyTypes table, in three overload families. Without a connection
''' argument, each call opens and closes its own connection. With scConnection, the caller owns the
''' connection and its state. With stTransaction, every command is enlisted in the caller's
''' transaction. Failures inside the Try blocks surface as ApplicationException, with the original
''' error kept as InnerException. GetDataSet(strType, blnShow), GetID and GetCompanyType have no
''' Try, so ADO.NET exceptions reach their callers unchanged.
''' </summary>
Friend NotInheritable Class clsxCompanyTypes

#Region "Insert Methods"

    ''' <summary>
    ''' Inserts a row and returns the CompanyTypeID the server generated for it. It runs on its own
    ''' connection, so it never takes part in a caller's transaction; use the stTransaction overload
    ''' for that.
    ''' </summary>
    Friend Shared Function Insert( _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean) _
                        As Long
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: The integer value of the automativally generated identity column.
        ' **********************************************************************************

        Dim lngID As Long

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            ' CompanyTypeID is left out of the column list so the server supplies it.
            strSQL = "INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        ")"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                ' The INSERT and the SELECT @@Identity below must share this one open connection.
                ' @@Identity is scoped to the session, so asking on another connection would not
                ' return this row's ID. ExecuteScalar returns the value as a Decimal, which is
                ' converted implicitly to Long when assigned to lngID.
                cn.Open()
                ' A Nothing strCompanyTypeName leaves @CompanyTypeName without a value, and the
                ' server rejects the command. An empty string is stored as an empty name. The
                ' NVarChar parameter has no fixed size, so SqlClient sizes it from the value.
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                    cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                    ' Execute command
                    cmd.ExecuteNonQuery()
                End Using

                ' Retrieve identity value
                Using cmd As New SqlCommand("SELECT @@Identity", cn)

                    ' Execute command
                    lngID = cmd.ExecuteScalar()

                End Using

                cn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' This is rethrown before the general handler so that a thread abort is not turned
            ' into an ApplicationException and keeps its own type. Every Catch block in this class
            ' follows the same pattern.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped with the method name and the original message, and
            ' the SqlException or other cause stays in InnerException. If the INSERT fails, the
            ' identity query never runs and no ID is returned.
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

        ' Return ID of inserted record
        Return lngID

    End Function

    ''' <summary>
    ''' Inserts a row with a caller-chosen CompanyTypeID on its own connection. The statement turns
    ''' IDENTITY_INSERT ON for xCompanyTypes around the insert. If the column is a key, a duplicate
    ''' ID fails, and that failure arrives wrapped in ApplicationException.
    ''' </summary>
    Friend Shared Sub Insert( _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            ' Placeholders are bound by name, so the order of the Add calls below does not matter.
            ' Only the column list and the VALUES list have to line up.
            strSQL = "SET IDENTITY_INSERT [xCompanyTypes] ON; INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeID], " & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeID, " & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        "); SET IDENTITY_INSERT [xCompanyTypes] OFF"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Opened here and closed by the Using block, even when ExecuteNonQuery throws.
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                    cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                    cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                    ' Execute command
                    cmd.ExecuteNonQuery()
                End Using

                cn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Same insert as the first overload, but on scConnection. The connection must already be open,
    ''' because ExecuteNonQuery does not open it, and it is neither opened nor closed here.
    ''' SqlClient refuses a command without its Transaction on a connection that has a pending
    ''' transaction, so use the stTransaction overload in that case.
    ''' </summary>
    Friend Shared Function Insert( _
                        ByVal scConnection As SqlConnection, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean) _
                        As Long
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: The integer value of the automativally generated identity column.
        ' **********************************************************************************

        Dim lngID As Long

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            strSQL = "INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        ")"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                ' Both commands run on scConnection, which keeps @@Identity tied to this INSERT's
                ' session.
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

            ' Retrieve identity value
            Using cmd As New SqlCommand("SELECT @@Identity", scConnection)

                ' Execute command
                lngID = cmd.ExecuteScalar()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

        ' Return ID of inserted record
        Return lngID

    End Function

    ''' <summary>
    ''' Explicit-ID insert on the caller's open connection. Because the session is the caller's, the
    ''' caller can turn IDENTITY_INSERT on for xCompanyTypes on scConnection beforehand when
    ''' CompanyTypeID is an identity column.
    ''' </summary>
    Friend Shared Sub Insert( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            strSQL = "INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeID], " & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeID, " & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        ")"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Insert enlisted in stTransaction, which must belong to scConnection. The returned ID is
    ''' handed out before commit. If the transaction rolls back, the row disappears, and SQL Server
    ''' does not give the identity value back, which leaves a gap in the IDs.
    ''' </summary>
    Friend Shared Function Insert( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean) _
                        As Long
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: The integer value of the automativally generated identity column.
        ' **********************************************************************************

        Dim lngID As Long

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            strSQL = "INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        ")"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                ' The SELECT @@Identity below carries the same transaction. SqlClient rejects a
                ' command on a connection with a pending transaction unless the command's
                ' Transaction is set.
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

            ' Retrieve identity value
            Using cmd As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                ' Execute command
                lngID = cmd.ExecuteScalar()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

        ' Return ID of inserted record
        Return lngID

    End Function

    ''' <summary>
    ''' Explicit-ID insert inside stTransaction. A refused or duplicate ID raises the error here,
    ''' and committing or rolling back stTransaction is left to the caller. The caller can set
    ''' IDENTITY_INSERT inside the same transaction when it is needed.
    ''' </summary>
    Friend Shared Sub Insert( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Insert()
        '
        '   Description:
        '       Insert the given values as a new record in the "xCompanyTypes"
        '       table of the SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL INSERT command
            Dim strSQL As String
            strSQL = "INSERT INTO [xCompanyTypes] (" & _
                        "[CompanyTypeID], " & _
                        "[CompanyTypeName], " & _
                        "[CompanyTypeShow]" & _
                        ") " & _
                   "VALUES (" & _
                        "@CompanyTypeID, " & _
                        "@CompanyTypeName, " & _
                        "@CompanyTypeShow" & _
                        ")"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Insert: " & _
                        "Error inserting record to table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Update Methods"

    ''' <summary>
    ''' Overwrites both CompanyTypeName and CompanyTypeShow of the row with lngCompanyTypeID. The
    ''' affected-row count is ignored, so an ID with no row updates nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Update( _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL UPDATE command
            Dim strSQL As String
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        "[CompanyTypeName] = @CompanyTypeName, " & _
                        "[CompanyTypeShow] = @CompanyTypeShow " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Own connection, outside any caller transaction.
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)
                    ' Add parameters
                    cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                    cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                    cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                    ' Execute command
                    cmd.ExecuteNonQuery()
                End Using

                cn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: Error updating record in table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

    Friend Shared Sub Update( _
                        ByVal lngCompanyTypeID As Long, _
                        ParamArray ByVal aspParams() As SqlParameter)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Dim strSQL As String
        Dim lstUpdate As New List(Of String)

        Try

            ' Get SQL UPDATE command
            For Each pParam As SqlParameter In aspParams
                ' A name without the leading '@' stops the whole update before any connection is
                ' opened.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                Else
                    ' The column is the parameter name with its leading '@' removed, in brackets.
                    ' For example, "@CompanyTypeName" becomes "[CompanyTypeName] =
                    ' @CompanyTypeName". The name goes into the SQL text as written, so it must be
                    ' an existing column of xCompanyTypes.
                    lstUpdate.Add("[" & pParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If
            Next

            ' Create SQL command from all parts
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        String.Join(", ", lstUpdate.ToArray) & _
                     " WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                ' Every parameter name was checked above, so a bad name never reaches this point.
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add the parameters
                    cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                    ' SqlClient lets a SqlParameter belong to only one command's collection. The
                    ' objects in aspParams therefore cannot be passed to a later call; create new
                    ' ones each time.
                    cmd.Parameters.AddRange(aspParams)

                    ' Execute command
                    cmd.ExecuteNonQuery()

                End Using

                cn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: " & _
                        "Error updating record in table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Full update on the caller's open scConnection, outside any transaction. An ID with no row
    ''' changes nothing, and no error is raised.
    ''' </summary>
    Friend Shared Sub Update( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL UPDATE command
            Dim strSQL As String
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        "[CompanyTypeName] = @CompanyTypeName, " & _
                        "[CompanyTypeShow] = @CompanyTypeShow " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: Error updating record in table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

    Friend Shared Sub Update( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long, _
                        ParamArray ByVal aspParams() As SqlParameter)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Dim strSQL As String
        Dim lstUpdate As New List(Of String)

        Try

            ' Get SQL UPDATE command
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                Else
                    ' For example, "@CompanyTypeShow" becomes "[CompanyTypeShow] =
                    ' @CompanyTypeShow".
                    lstUpdate.Add("[" & pParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If
            Next

            ' Create SQL command from all parts
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        String.Join(", ", lstUpdate.ToArray) & _
                     " WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                ' These parameter objects now belong to this command and cannot be reused in
                ' another call.
                cmd.Parameters.AddRange(aspParams)

                ' Execute command
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: " & _
                        "Error updating record in table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Full update enlisted in stTransaction. Under the default isolation level, other sessions see
    ''' the change only after the caller commits.
    ''' </summary>
    Friend Shared Sub Update( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long, _
                        ByVal strCompanyTypeName As String, _
                        ByVal blnCompanyTypeShow As Boolean)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            ' Get SQL UPDATE command
            Dim strSQL As String
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        "[CompanyTypeName] = @CompanyTypeName, " & _
                        "[CompanyTypeShow] = @CompanyTypeShow " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Add parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                cmd.Parameters.Add("@CompanyTypeName", SqlDbType.NVarChar).Value = strCompanyTypeName
                cmd.Parameters.Add("@CompanyTypeShow", SqlDbType.Bit).Value = blnCompanyTypeShow

                ' Execute command
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: Error updating record in table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

    Friend Shared Sub Update( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long, _
                        ParamArray ByVal aspParams() As SqlParameter)
        ' **********************************************************************************
        '   Update()
        '
        '   Description:
        '       Updates a record in the "xCompanyTypes" table of the SQL 
        '       Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Dim strSQL As String
        Dim lstUpdate As New List(Of String)

        Try

            ' Get SQL UPDATE command
            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                Else
                    ' The column name comes from the parameter name, as in the other partial
                    ' updates.
                    lstUpdate.Add("[" & pParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If
            Next

            ' Create SQL command from all parts
            strSQL = "UPDATE [xCompanyTypes] SET " & _
                        String.Join(", ", lstUpdate.ToArray) & _
                     " WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters
                cmd.Parameters.Add("@CompanyTypeID", SqlDbType.BigInt).Value = lngCompanyTypeID
                cmd.Parameters.AddRange(aspParams)

                ' Execute command
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Update: " & _
                        "Error updating record in table ""xCompanyTypes"": " & _
                        ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Select Single"

    ''' <summary>
    ''' Returns the first row of the whole table, or Nothing when the table is empty. Without ORDER
    ''' BY the server does not guarantee row order, so which row comes first is not fixed.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        ' drCurrent keeps a reference into dt, so the row's values stay readable
                        ' after this block ends.
                        Using dt As New DataTable("xCompanyTypes")

                            ' Fill table
                            da.Fill(dt)

                            ' Return row
                            If dt.Rows.Count > 0 Then
                                drCurrent = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        ' Nothing here means no row was read.
        Return drCurrent

    End Function

    Friend Shared Function GetDataRow( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                        "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                ' A name without '@' throws before any connection is opened.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                ' Trim removes '@' from both ends of the name for the column part. For example,
                ' "@CompanyTypeShow" gives "[CompanyTypeShow] = @CompanyTypeShow".
                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            ' No parameters means no WHERE clause at all.
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                ' The aspParams objects join this command's parameter collection, so they cannot
                ' be reused in another call. A Value of DBNull produces an "=" comparison with
                ' NULL, which matches no row under the default ANSI_NULLS setting.
                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xCompanyTypes")

                            ' Fill table
                            da.Fill(dt)

                            ' Return row
                            If dt.Rows.Count > 0 Then
                                drCurrent = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Like GetDataRow(ParamArray), except that string-valued parameters are compared with LIKE.
    ''' The caller supplies the '%' or '_' wildcards; a string without any wildcard behaves as an
    ''' exact match.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRowLike()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                        "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                ' The choice depends only on the runtime type of Value, not on the parameter's
                ' SqlDbType. Numbers, Booleans and DBNull take the "=" branch.
                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    ' A DBNull value here never matches a NULL column under the default ANSI_NULLS
                    ' setting.
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xCompanyTypes")

                            ' Fill table
                            da.Fill(dt)

                            ' Return row
                            If dt.Rows.Count > 0 Then
                                drCurrent = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Returns the row with the given ID, or Nothing when none exists.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal lngCompanyTypeID As Long) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                ' AddWithValue infers BigInt from the Long, matching the BigInt used by Insert and
                ' Update.
                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("xCompanyTypes")

                            ' Fill table
                            da.Fill(dt)

                            ' Return row
                            If dt.Rows.Count > 0 Then
                                drCurrent = dt.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

#End Region

#Region "Select Many"

    ''' <summary>
    ''' Returns the whole table, unordered. When there are no rows, the result is an empty table
    ''' rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        ' Created before Fill, so the caller always gets a table named
                        ' xCompanyTypes, with zero rows if nothing was read.
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Returns the whole table sorted by strOrderBy. The sort text is appended to the SQL only
    ''' after it passes ValidateOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String) _
                    As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            ' ValidateOrderBy runs while strSQL is built, before the connection opens. A refused
            ' sort expression therefore fails without contacting the server and arrives wrapped in
            ' ApplicationException.
            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Returns the rows that match all exact-match filters as a DataTable. With no parameters, the
    ''' whole table is returned.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                ' The aspParams objects join this command's collection and cannot be passed to
                ' another call afterwards.
                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a sort. Filters are ANDed, and strOrderBy must pass
    ''' ValidateOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database given the specified "where" condition, sorted by the 
        '       provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' ORDER BY is appended after the optional WHERE, as SQL requires, and its text is
            ' checked before the connection opens.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Returns all rows matching the filters as a DataTable. String values use LIKE with
    ''' caller-supplied wildcards; other values use "=".
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLike()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database given the specified "where" condition.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                ' Only a String Value selects LIKE; a numeric ID always uses "=".
                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort. An empty aspParams sorts the whole table.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                        ByVal strOrderBy As String, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLikeSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database given the specified "where" condition, sorted by the 
        '       provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort is appended after the WHERE clause and is validated before any connection
            ' is made.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Returns the rows whose CompanyTypeID equals lngCompanyTypeID. An unknown ID gives an empty
    ''' table, not Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' ID filter with a validated sort, appended after the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            ' ValidateOrderBy runs as this string is built, before the connection opens.
            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dtCurrent = New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dtCurrent)

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

#End Region

#Region "Select Dataset"

    ''' <summary>
    ''' Returns the whole table inside a new DataSet. Its table is named xCompanyTypes, so callers
    ''' find it with Tables("xCompanyTypes").
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        ' Fill adds the table under the name given below, even when no rows come
                        ' back.
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Whole table sorted by strOrderBy, in a DataSet table named xCompanyTypes.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String) _
                    As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            ' The sort text is checked while the SQL is built, before connecting.
            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters ANDed together, with the result in a DataSet table named xCompanyTypes.
    ''' With no parameters, every row is returned.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                ' The aspParams objects now belong to this command and cannot be reused.
                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a validated sort, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database given the specified "where" condition, sorted by the 
        '       provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' The sort follows the WHERE clause and is validated before the connection opens.
            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE for String values and "=" otherwise, with the result in a DataSet table named
    ''' xCompanyTypes.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLike()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                        ByVal strOrderBy As String, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLikeSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database given the specified "where" condition, sorted by the 
        '       provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Returns the rows for lngCompanyTypeID in a DataSet. An unknown ID leaves the xCompanyTypes
    ''' table empty.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' ID filter plus a validated sort, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select a multiple records from the "xCompanyTypes" table of the SQL Server 
        '       database sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsCurrent = New DataSet()

                        ' Fill table
                        da.Fill(dsCurrent, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

#End Region

#Region "Select Record"
    ''' <summary>
    ''' Returns the row for lngCompanyTypeID in a DataSet table named xCompanyTypes. An unknown ID
    ''' gives an empty table rather than Nothing.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single records from the "xCompanyTypes" table of the 
        '       SQL Server database.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet()

                        ' Fill dataset
                        da.Fill(dsData, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Despite the method name, every row matching the exact-match filters is returned; nothing
    ''' limits the result to one row. With no parameters, the whole table comes back.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single records from the "xCompanyTypes" table of the 
        '       SQL Server database.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet()

                        ' Fill table
                        da.Fill(dsData, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Every row matching the filters is returned, with LIKE for String values and "=" otherwise.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecordLike()
        '
        '   Description:
        '       Get all values for a single records from the "xCompanyTypes" table of the 
        '       SQL Server database.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)

                cn.Open()

                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add params
                    cmd.Parameters.AddRange(aspParams)

                    ' Create Data Adapter and Data Table
                    Using da As New SqlDataAdapter(cmd)
                        dsData = New DataSet()

                        ' Fill table
                        da.Fill(dsData, "xCompanyTypes")

                    End Using

                End Using

                cn.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "Select With Connection"

    ''' <summary>
    ''' First row of the whole table, read on scConnection, or Nothing when the table is empty. Fill
    ''' opens scConnection if it is closed and closes it again afterwards; an open connection is
    ''' left open. If a transaction is pending on scConnection, use the stTransaction overload
    ''' instead.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' First row matching the exact-match filters, read on scConnection, or Nothing. The parameter
    ''' objects cannot be reused after this call.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                ' For example, "@CompanyTypeName" gives "[CompanyTypeName] = @CompanyTypeName".
                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' First row matching the filters on scConnection, with LIKE for String values and "="
    ''' otherwise, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRowLike()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Row for lngCompanyTypeID, read on scConnection, or Nothing when there is no such row.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Whole table read on scConnection. Fill leaves the connection in the open or closed state it
    ''' had before the call.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Whole table on scConnection, sorted by the validated strOrderBy, which is taken before the
    ''' connection.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Rows matching the exact-match filters on scConnection. With no parameters, every row is
    ''' returned.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a validated sort on scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' LIKE filters on scConnection; the caller supplies the wildcards.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLike()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort on scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLikeSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Rows for lngCompanyTypeID on scConnection. An unknown ID gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' ID filter plus a validated sort on scConnection.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Whole table on scConnection, in a DataSet table named xCompanyTypes.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Whole table on scConnection, sorted, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a validated sort on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition, sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE filters on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLike()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLikeSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and "where" condition, sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Rows for lngCompanyTypeID on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' ID filter plus a validated sort on scConnection, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Row for lngCompanyTypeID on scConnection, in a DataSet. An unknown ID gives an empty table.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill dataset
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Every row matching the exact-match filters on scConnection, not only one.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection and "where" condition.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill table
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Every row matching the filters on scConnection, with LIKE for String values.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
                        ByVal scConnection As SqlConnection, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecordLike()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection and "where" condition.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill table
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "Select With Transaction"

    ''' <summary>
    ''' First row of the whole table, read inside stTransaction, which must belong to scConnection.
    ''' Because the read runs in the same transaction, it also sees rows written earlier in
    ''' stTransaction that are not yet committed. Returns Nothing when the table is empty.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' First row matching the exact-match filters inside stTransaction, or Nothing.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                ' The column name is the parameter name without '@'.
                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' First row matching the filters inside stTransaction, with LIKE for String values, or
    ''' Nothing.
    ''' </summary>
    Friend Shared Function GetDataRowLike( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRowLike()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Row for lngCompanyTypeID inside stTransaction, including an uncommitted row inserted earlier
    ''' in that transaction.
    ''' </summary>
    Friend Shared Function GetDataRow( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataRow
        ' **********************************************************************************
        '   GetDataRow()
        '
        '   Description:
        '       Select a single record from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data row containing selected values.
        ' **********************************************************************************

        Dim drCurrent As DataRow = Nothing

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("xCompanyTypes")

                        ' Fill table
                        da.Fill(dt)

                        ' Return row
                        If dt.Rows.Count > 0 Then
                            drCurrent = dt.Rows(0)
                        End If

                    End Using
                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataRow: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return drCurrent

    End Function

    ''' <summary>
    ''' Whole table read inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Whole table inside stTransaction, sorted by the validated strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a validated sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition, sorted by the provided
        '       "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' LIKE filters inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLike( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLike()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableLikeSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition, sorted by the provided
        '       "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Rows for lngCompanyTypeID inside stTransaction. An unknown ID gives an empty table.
    ''' </summary>
    Friend Shared Function GetDataTable( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTable()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' ID filter plus a validated sort inside stTransaction.
    ''' </summary>
    Friend Shared Function GetDataTableSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataTable
        ' **********************************************************************************
        '   GetDataTableSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction, sorted by the provided "order by" string.
        '
        '   Returns: Data table containing selected values.
        ' **********************************************************************************

        Dim dtCurrent As DataTable

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Table
                Using da As New SqlDataAdapter(cmd)
                    dtCurrent = New DataTable("xCompanyTypes")

                    ' Fill table
                    da.Fill(dtCurrent)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataTable: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dtCurrent

    End Function

    ''' <summary>
    ''' Whole table inside stTransaction, in a DataSet table named xCompanyTypes.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Whole table inside stTransaction, sorted, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction, sorted by the provided "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]" & _
              " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Exact-match filters plus a validated sort inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition, sorted by the provided
        '       "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE filters inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLike( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLike()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' LIKE filters plus a validated sort inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                        ByVal strOrderBy As String, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSetLikeSort()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection, transaction and "where" condition, sorted by the provided
        '       "order by" string.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            strSQL &= " ORDER BY " & ValidateOrderBy(strOrderBy)

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Rows for lngCompanyTypeID inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Select multiple records from the "xCompanyTypes" table using the given
        '       connection and transaction.
        '
        '   Returns: Data set containing selected values.
        ' **********************************************************************************

        Dim dsCurrent As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsCurrent = New DataSet()

                    ' Fill table
                    da.Fill(dsCurrent, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetDataSet: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsCurrent

    End Function

    ''' <summary>
    ''' Row for lngCompanyTypeID inside stTransaction, in a DataSet.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection and transaction.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String

            ' Get SQL SELECT command
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill dataset
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Every row matching the exact-match filters inside stTransaction.
    ''' </summary>
    Friend Shared Function GetRecord( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecord()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection, transaction and "where" condition.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill table
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Every row matching the filters inside stTransaction, with LIKE for String values.
    ''' </summary>
    Friend Shared Function GetRecordLike( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataSet
        ' **********************************************************************************
        '   GetRecordLike()
        '
        '   Description:
        '       Get all values for a single record from the "xCompanyTypes" table using
        '       the given connection, transaction and "where" condition.
        '
        '   Returns: DataSet
        ' **********************************************************************************

        Dim dsData As DataSet

        Try

            Dim strSQL As String
            Dim pParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Get SQL SELECT command 
            strSQL = "SELECT [CompanyTypeID], " & _
                           "[CompanyTypeName], " & _
                           "[CompanyTypeShow] " & _
                     "FROM [xCompanyTypes]"

            ' Add WHERE clauses
            For Each pParam In aspParams

                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                                                    pParam.ParameterName)
                End If

                If TypeOf pParam.Value Is System.String Then
                    ' If the parameter is a string, then use the LIKE operator and assume the
                    ' value already contains the wildcard characters '%'
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & pParam.ParameterName)
                Else
                    lstWhere.Add("[" & pParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & pParam.ParameterName)
                End If

            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add params
                cmd.Parameters.AddRange(aspParams)

                ' Create Data Adapter and Data Set
                Using da As New SqlDataAdapter(cmd)
                    dsData = New DataSet()

                    ' Fill table
                    da.Fill(dsData, "xCompanyTypes")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.GetRecord: Error retrieving data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

        Return dsData

    End Function

#End Region

#Region "Delete Methods"

    ''' <summary>
    ''' Deletes the row with lngCompanyTypeID on its own connection. The affected-row count is
    ''' ignored, so an ID with no row deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal lngCompanyTypeID As Long)
        ' **********************************************************************************
        '   Delete()
        '
        '   Description:
        '       Delete a record from the "xCompanyTypes" table of the
        '       SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            Dim strSQL As String

            ' Get SQL DELETE command
            strSQL = "DELETE " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cn As New SqlConnection(ApplicationVariables.gConnectionString)
                ' Own connection, so this delete takes no part in any caller transaction.
                cn.Open()
                Using cmd As New SqlCommand(strSQL, cn)

                    ' Add parameters
                    cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                    ' Execute command
                    cmd.ExecuteNonQuery()

                End Using

                cn.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Delete: Error deleting data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete on the caller's scConnection, which must be open because ExecuteNonQuery does not
    ''' open it. A pending transaction on scConnection requires the stTransaction overload.
    ''' </summary>
    Friend Shared Sub Delete( _
                        ByVal scConnection As SqlConnection, _
                        ByVal lngCompanyTypeID As Long)
        ' **********************************************************************************
        '   Delete()
        '
        '   Description:
        '       Delete a record from the "xCompanyTypes" table of the
        '       SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            Dim strSQL As String

            ' Get SQL DELETE command
            strSQL = "DELETE " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Execute command
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Delete: Error deleting data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Delete inside stTransaction. Under the default isolation level, other sessions still see the
    ''' row until the caller commits.
    ''' </summary>
    Friend Shared Sub Delete( _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction, _
                        ByVal lngCompanyTypeID As Long)
        ' **********************************************************************************
        '   Delete()
        '
        '   Description:
        '       Delete a record from the "xCompanyTypes" table of the
        '       SQL Server database.
        '
        '   Parameters:
        '       See table definition for parameter definitions
        '
        '   Returns: Nothing
        ' **********************************************************************************

        Try

            Dim strSQL As String

            ' Get SQL DELETE command
            strSQL = "DELETE " & _
                     "FROM [xCompanyTypes] " & _
                     "WHERE [CompanyTypeID] = @CompanyTypeID"

            ' Create Connection and Command
            Using cmd As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters
                cmd.Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID)

                ' Execute command
                cmd.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.Delete: Error deleting data from table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Filtering Methods"
    ''' <summary>
    ''' Filters a DataTable already in memory, without a server call, and returns the first match or
    ''' Nothing. The filter uses DataTable expression syntax rather than T-SQL. Each condition is
    ''' "Column = value", and the conditions are joined with AND.
    ''' </summary>
    Friend Shared Function LookupDataRowFromTable( _
                        ByVal dtTable As DataTable, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataRow
        ' **********************************************************************************
        '   LookupDataRowFromTable()
        '
        '   Description:
        '       Applies a selection filter to a datatable.
        '
        '   Returns: The first matching data row, or Nothing.
        ' **********************************************************************************

        Dim lstFilter As New List(Of String)

        Try
            ' Add each of the parameters to the filter
            For Each pParam As SqlParameter In aspParams
                ' Column names are the parameter names without their first character. They are
                ' inserted without brackets, so they must be plain column names of dtTable.
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        pParam.ParameterName)

                ElseIf TypeOf pParam.Value Is System.String Then
                    ' Single quotes are doubled for the expression's string literal. For example,
                    ' Owner's becomes 'Owner''s'.
                    lstFilter.Add(pParam.ParameterName.Substring(1) & " = '" & _
                        CType(pParam.Value, String).Replace("'", "''") & "'")

                ElseIf TypeOf pParam.Value Is System.Boolean Then
                    ' Concatenating a Boolean gives its text, for example "CompanyTypeShow =
                    ' 'True'".
                    lstFilter.Add(pParam.ParameterName.Substring(1) & " = '" & _
                        CType(pParam.Value, Boolean) & "'")

                ElseIf TypeOf pParam.Value Is System.DateTime Then
                    ' The invariant format writes the date between '#' signs in month/day/year
                    ' order, regardless of the user's regional settings.
                    lstFilter.Add(String.Format( _
                        Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                        pParam.ParameterName.Substring(1) & " = #{0}#", pParam.Value))

                ElseIf IsNumeric(pParam.Value) Then
                    ' The invariant format keeps '.' as the decimal separator. For example, a
                    ' Decimal 1.5 is written "CompanyTypeID = 1.5" rather than "1,5" under a
                    ' culture with a decimal comma.
                    lstFilter.Add(String.Format( _
                        Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                        pParam.ParameterName.Substring(1) & " = {0}", pParam.Value))

                Else
                    ' A DBNull value reaches this branch and throws, so rows cannot be selected by
                    ' a null value.
                    Throw New ApplicationException("Cannot select by data type '" & _
                        pParam.Value.GetType.ToString & _
                        "' on field [" & pParam.ParameterName.Substring(1) & "]")

                End If
            Next

            ' Apply filter to the datatable
            Dim drFound As DataRow()
            ' With no parameters, String.Join gives "", and Select("") returns every row, so the
            ' first row of dtTable comes back.
            drFound = dtTable.Select(String.Join(" AND ", lstFilter.ToArray))

            If drFound Is Nothing OrElse drFound.Length = 0 Then
                ' Nothing found, do nothing.
                Return Nothing
            Else
                ' Only the first match is returned.
                Return drFound(0)
            End If

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.LookupDataRowFromTable: Error filtering data in table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Copies every row of dtTable that matches the filters into a new DataTable and returns it.
    ''' dtTable itself is left unchanged. The filter rules are the same as in
    ''' LookupDataRowFromTable, including the exception for DBNull values.
    ''' </summary>
    Friend Shared Function LookupDataTableFromTable( _
                        ByVal dtTable As DataTable, _
                        ParamArray ByVal aspParams() As SqlParameter) _
                        As DataTable
        ' **********************************************************************************
        '   LookupDataTableFromTable()
        '
        '   Description:
        '       Applies a selection filter to a datatable.
        '
        '   Returns: A data table holding the matching rows.
        ' **********************************************************************************

        Dim lstFilter As New List(Of String)

        Dim pParam As SqlParameter
        Dim drFound As DataRow()
        Dim drFoundCust As DataRow
        Dim dtFilter As DataTable

        Try
            dtFilter = dtTable.Clone()

            ' Add each of the parameters to the filter
            For Each pParam In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                        pParam.ParameterName)

                ElseIf TypeOf pParam.Value Is System.String Then
                    lstFilter.Add(pParam.ParameterName.Substring(1) & " = '" & _
                        CType(pParam.Value, String).Replace("'", "''") & "'")

                ElseIf TypeOf pParam.Value Is System.Boolean Then
                    lstFilter.Add(pParam.ParameterName.Substring(1) & " = '" & _
                        CType(pParam.Value, Boolean) & "'")

                ElseIf TypeOf pParam.Value Is System.DateTime Then
                    lstFilter.Add(String.Format( _
                        Globalization.CultureInfo.InvariantCulture.DateTimeFormat, _
                        pParam.ParameterName.Substring(1) & " = #{0}#", pParam.Value))

                ElseIf IsNumeric(pParam.Value) Then
                    lstFilter.Add(String.Format( _
                        Globalization.CultureInfo.InvariantCulture.NumberFormat, _
                        pParam.ParameterName.Substring(1) & " = {0}", pParam.Value))

                Else
                    Throw New ApplicationException("Cannot select by data type '" & _
                        pParam.Value.GetType.ToString & _
                        "' on field [" & pParam.ParameterName.Substring(1) & "]")

                End If
            Next

            ' Apply filter to the datatable
            drFound = dtTable.Select(String.Join(" AND ", lstFilter.ToArray))
            If Not drFound Is Nothing Then
                For Each drFoundCust In drFound
                    ' ImportRow adds a copy; the source row stays in dtTable.
                    dtFilter.ImportRow(drFoundCust)
                Next
            End If

            ' When nothing matches, the new table is returned with no rows.
            Return dtFilter

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsxCompanyTypes.LookupDataTableFromTable: Error filtering data in table ""xCompanyTypes"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Rows whose CompanyTypeName contains strType anywhere and whose CompanyTypeShow equals
    ''' blnShow, in a DataSet table named xCompanyTypes. There is no Try here, so SqlException and
    ''' other errors reach the caller unwrapped.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal strType As String, ByVal blnShow As Boolean) As DataSet


        ' **********************************************************************************
        '   GetDataSet()
        '
        '   Description:
        '       Selects a set of records from the "xCompanyTypes" 
        '       table of the SQL Server database given the specified parameters.
        '
        '   Parameters:
        '       Company type name fragment, show flag
        '
        '   Returns: Data Set containing the selected data.
        ' **********************************************************************************

        Dim strSQL As String    ' Holds the SQL query

        ' Create a new data set
        Dim dsTypes As New DataSet

        ' Define the SQL statement that will return the requested data
        strSQL = "SELECT CompanyTypeID, CompanyTypeName, CompanyTypeShow " & _
         "FROM xCompanyTypes " & _
         "WHERE (CompanyTypeName LIKE @CompanyTypeName) AND (CompanyTypeShow = @CompanyTypeShow)"

        ' Create a SQL Connection.
        Using SQLConnection As SqlConnection = New SqlConnection(ApplicationVariables.gConnectionString)
            'Add the connection to the SQL Command.
            Dim sqlCmd As SqlCommand = New SqlCommand(strSQL, SQLConnection)

            'Open the connection.
            SQLConnection.Open()

            With sqlCmd
                ' Wrapping the value in '%' makes this a contains match; for example, "Lease"
                ' becomes "%Lease%". Any '%' or '_' typed in strType also acts as a wildcard. A
                ' Nothing or empty strType gives "%%", which matches every non-NULL name.
                .Parameters.AddWithValue("@CompanyTypeName", "%" & strType & "%").Value = "%" & strType & "%"
                .Parameters.AddWithValue("@CompanyTypeShow", blnShow).Value = blnShow
            End With


            ' A SqlDataAdapter is the object used to move data between the data source and the 
            ' DataSet object
            Dim sqlDatAap As SqlDataAdapter = New SqlDataAdapter(sqlCmd)

            ' Execute the SQL statement and add data to dataset
            sqlDatAap.Fill(dsTypes, "xCompanyTypes")

            'Close the connection.
            SQLConnection.Close()
        End Using

        ' Return the data set
        Return dsTypes

    End Function

    ''' <summary>
    ''' Returns the CompanyTypeID of a row whose name contains strType and whose show flag equals
    ''' blnShow, or 0 when no row matches. Errors are not wrapped.
    ''' </summary>
    Public Shared Function GetID(ByVal strType As String, ByVal blnShow As Boolean) As Long

        Dim strSQL As String = ""
        Dim lngID As Long = 0

        ' Define the SQL statement that will return the requested data
        strSQL = "SELECT CompanyTypeID, CompanyTypeName, CompanyTypeShow " & _
         "FROM xCompanyTypes " & _
         "WHERE (CompanyTypeName LIKE @CompanyTypeName) AND (CompanyTypeShow = @CompanyTypeShow)"

        ' Create a SQL Connection.
        Using SQLConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            'Add the connection to the SQL Command.
            Dim sqlCmd As New SqlCommand(strSQL, SQLConnection)

            'Open the connection.
            SQLConnection.Open()

            With sqlCmd
                ' Same contains match as GetDataSet(strType, blnShow). A Nothing or empty strType
                ' matches every non-NULL name.
                .Parameters.AddWithValue("@CompanyTypeName", "%" & strType & "%").Value = "%" & strType & "%"
                .Parameters.AddWithValue("@CompanyTypeShow", blnShow).Value = blnShow
            End With

            ' Every matching row is read, and lngID is overwritten each time. With several
            ' matches, the ID of the last row read is returned, and row order is not defined.
            Dim dr As SqlDataReader = sqlCmd.ExecuteReader
            While dr.Read
                ' Column 0 is CompanyTypeID; its value is converted implicitly to Long.
                lngID = dr.Item(0)
            End While
            ' Closing the reader releases the connection for other commands.
            dr.Close()

            'Close the connection.
            SQLConnection.Close()
        End Using

        Return lngID

    End Function
    ''' <summary>
    ''' Same lookup on the caller's scConnection, which must be open because ExecuteReader does not
    ''' open it; the connection stays open afterwards. No transaction is set on the command, so the
    ''' call fails if a transaction is pending on scConnection. Returns 0 when nothing matches.
    ''' Errors are not wrapped.
    ''' </summary>
    Public Shared Function GetID(SQLConnection As SqlConnection, ByVal strType As String, ByVal blnShow As Boolean) As Long
        Dim strSQL As String = ""
        Dim lngID As Long = 0

        ' Define the SQL statement that will return the requested data
        strSQL = "SELECT CompanyTypeID, CompanyTypeName, CompanyTypeShow " & _
         "FROM xCompanyTypes " & _
         "WHERE (CompanyTypeName LIKE @CompanyTypeName) AND (CompanyTypeShow = @CompanyTypeShow)"

        'Add the connection to the SQL Command.
        Dim sqlCmd As New SqlCommand(strSQL, SQLConnection)

        With sqlCmd
            ' Contains match: strType is wrapped in '%' on both sides.
            .Parameters.AddWithValue("@CompanyTypeName", "%" & strType & "%").Value = "%" & strType & "%"
            .Parameters.AddWithValue("@CompanyTypeShow", blnShow).Value = blnShow
        End With

        ' With several matches, the last row read decides the result.
        Dim dr As SqlDataReader = sqlCmd.ExecuteReader
        While dr.Read
            lngID = dr.Item(0)
        End While
        ' Without MARS, SqlClient allows only one open reader per connection. Closing the reader
        ' here lets the caller run further commands on scConnection.
        dr.Close()

        Return lngID
    End Function

    ''' <summary>
    ''' Returns the CompanyTypeName for lngCompanyTypeID, or "" when no row matches. It uses its own
    ''' connection, and errors are not wrapped.
    ''' </summary>
    Public Shared Function GetCompanyType(lngCompanyTypeID As Long) As String

        Dim strSQL As String = ""
        Dim strRetVal As String = ""

        ' Define the SQL statement that will return the requested data
        strSQL = "SELECT CompanyTypeName, CompanyTypeShow " & _
         "FROM xCompanyTypes " & _
         "WHERE (CompanyTypeID = @CompanyTypeID)"

        ' Create a SQL Connection.
        Using SQLConnection As New SqlConnection(ApplicationVariables.gConnectionString)
            'Add the connection to the SQL Command.
            Dim sqlCmd As New SqlCommand(strSQL, SQLConnection)

            'Open the connection.
            SQLConnection.Open()

            With sqlCmd
                ' The Long value infers a BigInt parameter.
                .Parameters.AddWithValue("@CompanyTypeID", lngCompanyTypeID).Value = lngCompanyTypeID
            End With

            Dim dr As SqlDataReader = sqlCmd.ExecuteReader
            While dr.Read
                ' Column 0 is CompanyTypeName. If several rows share the ID, the last one read
                ' wins.
                strRetVal = dr.Item(0)
            End While
            dr.Close()

            'Close the connection.
            SQLConnection.Close()
        End Using

        Return strRetVal

    End Function

    ''' <summary>
    ''' Accepts only a comma-separated list of column names, each with an optional ASC or DESC. For
    ''' example, "[CompanyTypeName] DESC, CompanyTypeID" passes, while any text containing ';',
    ''' quotes, parentheses or '-' throws. Column names are not checked against the table, so an
    ''' unknown name fails at the server.
    ''' </summary>
    Private Shared Function ValidateOrderBy(ByVal strOrderBy As String) As String
        ' Allow only column names, brackets, commas, dots and sort keywords in an ORDER BY clause
        ' Nothing and blank text come back as a constant sort, so ORDER BY always has a term.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "(SELECT NULL)"
        If strOrderBy IsNot Nothing AndAlso _
                Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, "(?i)^\s*((\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?(\s*,\s*(\[[\w\s]+\]|\w+)(\.(\[[\w\s]+\]|\w+))*(\s+(ASC|DESC))?)*)?\s*$") Then
            ' Thrown inside the caller's Try, so callers receive it wrapped in their own
            ' ApplicationException.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Callers append the result after " ORDER BY ".
        Return strOrderBy
    End Function
#End Region

End Class
#End Region
