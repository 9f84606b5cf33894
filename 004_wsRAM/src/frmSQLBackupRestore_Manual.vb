' Lets the user back up or restore a SQL Server database from a form. On load, the server and
' database boxes are filled from a stored connection string and from the SQL Server instances
' found on the network. The buttons then ask for a file and run BACKUP or RESTORE. Each operation
' builds a connection string aimed at master, opens a connection whose server messages go to
' InfoMessage, and sends T-SQL built with the quoting helpers. STATS=10 makes the server send
' progress messages that InfoMessage turns into progress bar values, and any SqlException is
' logged to the console and rethrown to the click handler, which shows it.
Imports System.Data.Sql
Imports System.Data.SqlClient

Public Class frmSQLBackupRestore_Manual
    ''' <summary>
    ''' Label put in front of each server message on the console; BackupDatabase and RestoreDatabase
    ''' set it before opening their connection.
    ''' </summary>
    Dim m_strInfoContext As String
    ''' <summary>
    ''' Set only by GetConnectionString, so the Load handler reads it only after a backup or restore
    ''' has already run in this form.
    ''' </summary>
    Private m_strConnectionstring As String
    Private m_strDatabaseName As String
    Private m_strServerName As String

    Private WithEvents OpenFileDialog1 As OpenFileDialog

    Private WithEvents SaveFileDialog1 As SaveFileDialog

#Region "Backup Restore"

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds the connection string from gConnectionString. The server typed or picked in the combo
    ''' box wins over the stored one; for example "SRV\SQL1" becomes the DataSource, and
    ''' InitialCatalog is always master.
    ''' </summary>
    Private Sub GetConnectionString()

        m_strServerName = ExtractConnectionString(gConnectionString, True)
        m_strDatabaseName = ExtractConnectionString(gConnectionString, False)
        ' Point the connection at master, because a database cannot be restored while this
        ' connection is using it. Only the database entry of the string is changed, and the server
        ' is the one chosen in the list.
        Dim builder As New SqlConnectionStringBuilder(gConnectionString)
        builder.InitialCatalog = "master"
        If Not String.IsNullOrEmpty(Trim(cmbServerName.Text)) Then
            m_strServerName = Trim(cmbServerName.Text)
            builder.DataSource = m_strServerName
        End If
        m_strConnectionstring = builder.ConnectionString

    End Sub

    ''' <summary>
    ''' Handles every message the server sends on the backup or restore connection. It runs on the
    ''' thread that is executing the command, so the form is updated while the call is still
    ''' blocking.
    ''' </summary>
    Friend Sub InfoMessage(ByVal sender As Object, _
           ByVal e As System.Data.SqlClient.SqlInfoMessageEventArgs)

        Console.WriteLine("{0}: {1}", m_strInfoContext, e.Message)
        ' An error (severity above 10) that arrives as a message is shown to the user.
        For Each sqlErr As SqlError In e.Errors
            If sqlErr.Class > 10 Then
                MessageBox.Show(sqlErr.Message)
            End If
        Next
        ' STATS messages look like "30 percent processed."; removing the suffix leaves "30", which
        ' passes IsNumeric and moves the bar. Other text stays non-numeric and is skipped.
        Dim iPercentage As String = Replace(e.Message, " percent processed.", "")
        ' A value outside the bar's Minimum to Maximum range makes the Value setter throw, and
        ' that exception is ignored here.
        Try
            If IsNumeric(iPercentage) Then
                ProgressBar1.Value = iPercentage
                If CInt(iPercentage) = 100 Then
                    MessageBox.Show("Complete")
                End If
            End If
        Catch ex As Exception

        End Try


        ' Lets the form repaint the progress bar and message boxes between messages while
        ' ExecuteNonQuery still has control.
        Application.DoEvents()
    End Sub

    Friend Sub BackupDatabase(ByVal databaseName As String, ByVal backupFilename As String)

        Try
            GetConnectionString()

            m_strInfoContext = "BACKUP " + databaseName

            ' connect to SQL server and turn on the informational messages
            ' when a connection is opened
            Using conn As New SqlConnection(m_strConnectionstring)
                ' With this set, low-severity errors arrive as InfoMessage events rather than
                ' exceptions. The handler is attached before Open so that the whole session is
                ' covered.
                conn.FireInfoMessageEventOnUserErrors = True
                AddHandler conn.InfoMessage, New SqlInfoMessageEventHandler(AddressOf InfoMessage)
                conn.Open()

                ' a SQL command to execute
                Dim cmd As New SqlCommand()
                cmd.Connection = conn
                cmd.CommandText = "SET NOCOUNT ON;"
                cmd.ExecuteNonQuery()

                ' INIT overwrites the backup sets already in the file instead of appending to
                ' them. The name and path are escaped; for example, database a]b becomes [a]]b]
                ' and path O'Neil becomes O''Neil inside the quotes.
                cmd.CommandText = String.Format("BACKUP DATABASE {0} TO DISK = '{1}' WITH INIT, NOFORMAT, STATS=10;", QuoteIdentifier(databaseName), QuoteLiteral(backupFilename))
                ' Zero removes the command timeout, so a long backup is not cut off at the default
                ' 30 seconds.
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()

            End Using
        Catch ex As SqlException
            ' report any exception
            Console.WriteLine("Backup failed - {0}: {1}", ex.Number, ex.Message)
            ' Rethrowing keeps the original exception so the click handler can show its message.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Both flags are fixed locals. As they stand, the database is always put into single-user
    ''' mode, and the restore runs without REPLACE.
    ''' </summary>
    Friend Sub RestoreDatabase(ByVal databaseName As String, ByVal backupFilename As String)
        Dim bAlterDb As Boolean = True
        Dim bReplaceDb As Boolean = False
        Try
            GetConnectionString()

            m_strInfoContext = "RESTORE " + databaseName

            ' connect to SQL server and turn on the informational messages
            ' when a connection is opened
            Using conn As New SqlConnection(m_strConnectionstring)
                conn.FireInfoMessageEventOnUserErrors = True
                AddHandler conn.InfoMessage, New SqlInfoMessageEventHandler(AddressOf InfoMessage)
                conn.Open()

                ' a SQL command to execute
                Dim cmd As New SqlCommand()
                cmd.Connection = conn

                ' ROLLBACK IMMEDIATE rolls back other sessions' open transactions and disconnects
                ' them, so the switch does not wait on them.
                If bAlterDb Then
                    ' need to change to single user before live database can be restored over
                    cmd.CommandText = String.Format("ALTER DATABASE {0} SET SINGLE_USER WITH ROLLBACK IMMEDIATE;", QuoteIdentifier(databaseName))
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = String.Format("ALTER DATABASE {0} SET MULTI_USER;", QuoteIdentifier(databaseName))
                    cmd.ExecuteNonQuery()
                End If

                ' restore over existing database
                ' MOVE option can be used to specify different data/log files if required.
                Dim options As String = "STATS=10"
                ' With the flag on, options would read "REPLACE, STATS=10".
                If bReplaceDb Then
                    options = "REPLACE, " + options
                End If
                ' The N prefix keeps non-ASCII characters in the path.
                ' The database is set back to multi-user whether or not the restore succeeds.
                Try
                    cmd.CommandText = String.Format("RESTORE DATABASE {0} FROM DISK = N'{1}' WITH {2};", QuoteIdentifier(databaseName), QuoteLiteral(backupFilename), options)
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                Finally
                    If bAlterDb Then
                        cmd.CommandText = String.Format("ALTER DATABASE {0} SET MULTI_USER;", QuoteIdentifier(databaseName))
                        cmd.ExecuteNonQuery()
                    End If
                End Try

            End Using
        Catch ex As SqlException
            ' report any exception
            Console.WriteLine("Restore failed - {0}: {1}", ex.Number, ex.Message)
            Throw
        End Try
    End Sub
#End Region

#Region "Module functions"
    ''' <summary>
    ''' Splits the string on ";" and returns the text after the first "=" in the part that contains
    ''' "Data Source" (blnserver True) or "Initial Catalog". For example, "Data Source=SRV;Initial
    ''' Catalog=Sales" gives "SRV" or "Sales". The match is case-sensitive, so keys such as "Server"
    ''' are not found. An empty input returns "", and a missing key makes index 1 throw, so the
    ''' function returns Nothing.
    ''' </summary>
    Private Shared Function ExtractConnectionString(ByVal strConnection As String, ByVal blnserver As Boolean) As String
        Try
            If String.IsNullOrEmpty(strConnection) Then
                Return ""
            End If
            Dim strValue As String
            Dim line() As String = Split(strConnection, ";")
            Dim intCount As Integer

            Dim strDataSource As String
            Dim strInitialCatalog As String
            Dim strUserID As String
            Dim strPassword As String

            For intCount = 0 To line.Length - 1

                If InStr(line(intCount), "Data Source") > 0 Then
                    strDataSource = line(intCount)
                ElseIf InStr(line(intCount), "Initial Catalog") > 0 Then
                    strInitialCatalog = line(intCount)
                ElseIf InStr(line(intCount), "User ID") > 0 Then
                    strUserID = line(intCount)
                ElseIf InStr(line(intCount), "Password") > 0 Then
                    strPassword = line(intCount)
                End If
            Next
            Dim strLineData As String() = Split(strDataSource, "=")
            Dim strLineCatalog As String() = Split(strInitialCatalog, "=")
            Dim UsrLine As String() = Split(strUserID, "=")
            Dim PwdLine As String() = Split(strPassword, "=")

            If blnserver = True Then
                strValue = strLineData(1)
            Else
                strValue = strLineCatalog(1)
            End If

            Return strValue
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Wraps a name in brackets and doubles any closing bracket, e.g. "my]db" becomes "[my]]db]".
    ''' </summary>
    Private Shared Function QuoteIdentifier(ByVal strName As String) As String
        Return "[" & Replace(strName, "]", "]]") & "]"
    End Function

    ''' <summary>
    ''' Only doubles single quotes; the caller writes the surrounding quotes into the SQL.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

#End Region

#Region "Server load"
    ''' <summary>
    ''' Connects to master on the server shown in the combo box with Windows authentication and
    ''' lists the first column of sysdatabases, the database names. The list is cleared only after
    ''' Open succeeds, so a failed connection throws and leaves the old items.
    ''' </summary>
    Private Sub RefreshDatabase()

        If String.IsNullOrEmpty(cmbServerName.Text) = False Then

            Using myConnection As New SqlConnection("Data Source=" & Trim(cmbServerName.Text) & ";Database=Master;integrated security=SSPI;")
            myConnection.Open()

            cmbDatabaseName.Items.Clear()
            Dim cmdDataBases = New SqlCommand("select * from sysdatabases", myConnection)

            Dim drDatabases As SqlDataReader = cmdDataBases.ExecuteReader

            While drDatabases.Read
                Me.cmbDatabaseName.Items.Add(drDatabases(0))
            End While

            drDatabases.Close()
            End Using

        Else
            MessageBox.Show("Server is empty... Select a server...")
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Each row holds the server name in column 0 and the instance name in column 1. A default
    ''' instance has a null instance name and is listed by server alone; otherwise the entry is
    ''' joined as "SRV\SQLEXPRESS".
    ''' </summary>
    Private Sub GetSQLInstances()
        Dim dsInstances As DataTable = SqlDataSourceEnumerator.Instance.GetDataSources
        For Each oRow As DataRow In dsInstances.Select("Version LIKE '%'")

            If oRow(1) Is DBNull.Value Then
                Me.cmbServerName.Items.Add(oRow(0))
            Else
                Me.cmbServerName.Items.Add(oRow(0) & "\" & oRow(1))
            End If
        Next

        ' The Load handler has already set the combo box text, so the database list comes from the
        ' stored server, not from one just found.
        RefreshDatabase()
        Application.DoEvents()
    End Sub

#End Region

#Region "Form Event"
    ''' <summary>
    ''' Fills the server and database boxes from the chosen connection string with the same
    ''' split-on-";" then "=" parsing as ExtractConnectionString, then finds instances and lists
    ''' databases.
    ''' </summary>
    Private Sub frmDatabaseBackupRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Dim v_strConn As String

            If String.IsNullOrEmpty(m_strConnectionstring) Then
                If Settings.ConnectionString IsNot Nothing Then
                    v_strConn = Settings.ConnectionString
                End If
            Else
                v_strConn = m_strConnectionstring
            End If

            Dim line() As String = Split(v_strConn, ";")
            Dim intCount As Integer
            Dim strDataSource As String
            Dim strInitialCatalog As String
            Dim strUserID As String

            Dim strPassword As String
            For intCount = 0 To line.Length - 1

                If InStr(line(intCount), "Data Source") > 0 Then
                    strDataSource = line(intCount)
                ElseIf InStr(line(intCount), "Initial Catalog") > 0 Then
                    strInitialCatalog = line(intCount)
                ElseIf InStr(line(intCount), "User ID") > 0 Then
                    strUserID = line(intCount)
                ElseIf InStr(line(intCount), "Password") > 0 Then
                    strPassword = line(intCount)
                End If
            Next

            Dim strLineData As String() = Split(strDataSource, "=")
            Dim strLineCatalog As String() = Split(strInitialCatalog, "=")
            Dim UsrLine As String() = Split(strUserID, "=")
            Dim PwdLine As String() = Split(strPassword, "=")

            ' If either key is missing, index 1 throws. The instance lookup and the progress range
            ' below are then skipped, and the error is shown.
            Me.cmbServerName.Text = strLineData(1)
            Me.cmbDatabaseName.Text = strLineCatalog(1)

            GetSQLInstances()
            ' A range of 0 to 100 matches the percentages that InfoMessage writes into Value.
            Me.ProgressBar1.Minimum = 0
            Me.ProgressBar1.Maximum = 100

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Restores whatever database name the combo box shows at the time of the click, from the
    ''' chosen file.
    ''' </summary>
    Private Sub btnRestore_Click(sender As System.Object, e As System.EventArgs) Handles btnRestore.Click
        Me.ProgressBar1.Visible = True
        OpenFileDialog1 = New OpenFileDialog
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' A rethrown SqlException is shown to the user here.
            Try
                RestoreDatabase(Me.cmbDatabaseName.Text, OpenFileDialog1.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnBackup_Click(sender As System.Object, e As System.EventArgs) Handles btnBackup.Click
        Me.ProgressBar1.Visible = True
        SaveFileDialog1 = New SaveFileDialog
        ' The suggested file name is the database name.
        SaveFileDialog1.FileName = Me.cmbDatabaseName.Text
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                BackupDatabase(Me.cmbDatabaseName.Text, SaveFileDialog1.FileName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
#End Region

End Class
