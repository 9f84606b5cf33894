' Wraps a compact database library (the Dallerex.DesktopSqlCe namespace) and, in one routine, SQL
' Server. The first group of helpers expects a connection from openSqlCeConnection, passed ByRef
' to the read and command helpers, and released with closeSqlCeConnection. Every helper catches
' its own errors and shows a message box instead of throwing, so callers see failure only as
' Nothing, an empty DataSet or False. SQLCEExecuteNonQuery and FillDeviceDatabase open and close
' their own connections; FillDeviceDatabase copies the rows of a SQL Server query straight into a
' compact table.
Imports Dallerex.DesktopSqlCe
Imports System.Data.SqlClient
Imports System.Data.OleDb

Module mdlDallerexInterface

    ''' <summary>
    ''' Declared without a return type, so it returns Object and callers must cast it. It yields
    ''' Nothing if the constructor throws, or an unopened connection if only Open fails.
    ''' </summary>
    Public Function openSqlCeConnection(ByVal strConn As String)
        Dim sqlCeConn As SqlCeConnection = Nothing
        Try

            Dim objLicense As License = New License("LICENSEE_NAME", "LICENSE_KEY")
            sqlCeConn = New SqlCeConnection(strConn)
            sqlCeConn.License = objLicense

            sqlCeConn.Open()

        Catch ex As Exception
            MsgBox("openSqlCeConnection() : " & ex.Message)
        End Try
        Return sqlCeConn
    End Function

    ''' <summary>
    ''' The same reference is returned after Close and Dispose, not Nothing, so the returned object
    ''' must not be used again.
    ''' </summary>
    Public Function closeSqlCeConnection(ByRef sqlCeConn As SqlCeConnection)
        Try
            sqlCeConn.Close()
            sqlCeConn.Dispose()
        Catch ex As Exception
            MsgBox("closeSqlCeConnection() : " & ex.Message)
        End Try
        Return sqlCeConn
    End Function

    Public Function readTable(ByRef sqlCeConn As SqlCeConnection, ByVal tableName As String) As DataSet
        ' On failure the result is a DataSet with no tables, so callers looking up
        ' Tables(tableName) must allow for a missing table.
        Dim ds As New DataSet
        Try
            sqlCeConn.SqlCeDatabase.LoadSchema()
            ds = New DataSet
            ' The table name is concatenated into the SQL text, so it must be a valid table
            ' identifier.
            Dim daSqlCe As New SqlCeDataAdapter("SELECT * FROM " & tableName, sqlCeConn)
            daSqlCe.Fill(ds, tableName)
        Catch ex As Exception
            MsgBox("readTable() : " & ex.Message)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The returned DataSet is always empty and says nothing about how many rows were deleted or
    ''' whether the delete succeeded.
    ''' </summary>
    Public Function clearTable(ByRef sqlCeConn As SqlCeConnection, ByVal tableName As String) As DataSet
        Dim ds As New DataSet
        Try
            Dim cmdSqlCe As New SqlCeCommand
            cmdSqlCe.CommandText = "DELETE FROM " & tableName
            cmdSqlCe.Connection = sqlCeConn
            cmdSqlCe.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("readTable() : " & ex.Message)
        End Try
        Return ds
    End Function

    Public Function executeNonQuery(ByRef sqlceConn As SqlCeConnection, ByVal strSql As String) As Boolean
        ' Starts as True and is set to False only in the Catch, so a command that runs without
        ' throwing counts as success.
        executeNonQuery = True
        Try
            Dim sqlceCmnd As New SqlCeCommand
            sqlceCmnd.CommandText = strSql
            sqlceCmnd.Connection = sqlceConn

            sqlceCmnd.ExecuteNonQuery()
        Catch ex As Exception
            executeNonQuery = False
            MsgBox("executeNonQuery() : " & ex.Message)
        End Try
    End Function

    Public Function executeScalar(ByRef sqlceConn As SqlCeConnection, ByVal strsql As String)
        ' Stays Nothing when the command throws, so callers get Nothing back after the message
        ' box.
        Dim result = Nothing
        Try
            Dim sqlceCmnd As New SqlCeCommand
            sqlceCmnd.CommandText = strsql
            sqlceCmnd.Connection = sqlceConn
            result = sqlceCmnd.ExecuteScalar()
        Catch ex As Exception
            MsgBox("executeScalar() : " & ex.Message)
        End Try
        Return result
    End Function


    Public Function returnDataset(ByRef sqlCeConn As SqlCeConnection, ByVal strSql As String) As DataSet
        ' This named DataSet is replaced at the next step, so the DataSet returned on success has
        ' the default name. The filled table is always called "Table".
        Dim ds As New DataSet("Table")
        Try
            sqlCeConn.SqlCeDatabase.LoadSchema()
            ds = New DataSet
            Dim daSqlCe As New SqlCeDataAdapter(strSql, sqlCeConn)
            daSqlCe.Fill(ds, "Table")
        Catch ex As Exception
            MsgBox("readTable() : " & ex.Message)
        End Try
        Return ds
    End Function


    Public Function checkDatabaseExists(ByVal strConn As String) As Boolean

    End Function

    ''' <summary>
    ''' Executes SQL Server Compact Edition command (queries excluded - SELECT )
    ''' </summary>
    ''' <param name="strConnectionString">connection string of ssce</param>
    ''' <param name="strQuery">Command to execute</param>
    Public Sub SQLCEExecuteNonQuery(ByVal strConnectionString As String, ByVal strQuery As String)
        ' Declared outside the Try so the Finally can tell which objects were actually created.
        Dim cnSqlCe As SqlCeConnection = Nothing
        Dim cmdSqlCe As SqlCeCommand = Nothing

        Try
            Dim objLicense As Dallerex.DesktopSqlCe.License = New Dallerex.DesktopSqlCe.License("LICENSEE_NAME", "LICENSE_KEY")
            cnSqlCe = New SqlCeConnection(strConnectionString)
            cnSqlCe.License = objLicense
            cnSqlCe.Open()

            cmdSqlCe = New SqlCeCommand(strQuery, cnSqlCe)
            cmdSqlCe.ExecuteNonQuery()
        Catch ex As Dallerex.DesktopSqlCe.SqlCeException
            MessageBox.Show(ex.Message, "SQLCE Exception")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception")
        Finally
            If cmdSqlCe IsNot Nothing Then cmdSqlCe.Dispose()
            ' The connection is closed here but not disposed, unlike in FillDeviceDatabase.
            If cnSqlCe IsNot Nothing Then cnSqlCe.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a table in compact edition database using SELECT query on sql server, for example can be used to fill in locations or assets list on CE
    ''' </summary>
    ''' <param name="strSQLConnectionString">SQL Server connection string</param>
    ''' <param name="strSQLCEConnectionString">SQLCE connection string</param>
    ''' <param name="strDeviceTable">SQLCE table to be filled</param>
    ''' <param name="strSQLQuery">Select Query to execute for data to insert in CE</param>
    Public Sub FillDeviceDatabase(ByVal strSQLConnectionString As String, ByVal strSQLCEConnectionString As String, ByVal strDeviceTable As String, ByVal strSQLQuery As String)
        Dim cnSqlCe As SqlCeConnection = Nothing
        Dim objLicense As Dallerex.DesktopSqlCe.License = New Dallerex.DesktopSqlCe.License("LICENSEE_NAME", "LICENSE_KEY")
        Dim dbSqlCe As SqlCeDatabase = Nothing
        Dim biSqlCe As SqlCeBatchInsert = Nothing
        Dim cnSql As SqlConnection = Nothing
        Dim cmdSql As SqlCommand = Nothing
        Dim sqlReader As SqlDataReader = Nothing

        Try
            cnSqlCe = New SqlCeConnection(strSQLCEConnectionString)
            cnSqlCe.License = objLicense
            cnSqlCe.Open()

            ' The database object is taken from the opened connection and opened separately,
            ' because the batch insert is built on it rather than on the connection.
            dbSqlCe = cnSqlCe.SqlCeDatabase
            dbSqlCe.Open()

            biSqlCe = New SqlCeBatchInsert(dbSqlCe)
            biSqlCe.Open(strDeviceTable)

            cnSql = New SqlConnection(strSQLConnectionString)
            cnSql.Open()
            cmdSql = New SqlCommand(strSQLQuery, cnSql)
            ' The reader's rows go straight into the batch insert for the table opened above, with
            ' no DataSet in between.
            sqlReader = cmdSql.ExecuteReader()
            biSqlCe.Execute(sqlReader)

        Catch ex As SqlCeException
            MessageBox.Show(ex.Message, "SQLCE Exception")
        Catch ex As SqlException
            MessageBox.Show(ex.Message, "SQL Exception")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Exception")
        Finally
            ' Cleanup releases the compact side from the inside out (batch insert, database,
            ' connection), then closes the reader before its command and connection. Each step is
            ' guarded, so a failure partway through setup releases only what was created.
            If biSqlCe IsNot Nothing Then biSqlCe.Dispose()
            If dbSqlCe IsNot Nothing Then dbSqlCe.Close()
            If cnSqlCe IsNot Nothing Then
                cnSqlCe.Close()
                cnSqlCe.Dispose()
            End If
            If sqlReader IsNot Nothing Then sqlReader.Close()
            If cmdSql IsNot Nothing Then cmdSql.Dispose()
            If cnSql IsNot Nothing Then
                cnSql.Close()
                cnSql.Dispose()
            End If
        End Try
    End Sub

End Module
