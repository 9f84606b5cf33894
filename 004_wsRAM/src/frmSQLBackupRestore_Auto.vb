' Runs an unattended SQL Server backup or restore from a small form that shows only a progress
' bar. The constructor stores the action, plus an optional connection string, backup file or
' database ID. Load fills the server and database boxes from the connection string and starts a
' one-shot timer. The tick then does the work and closes the form. BackupDatabase and
' RestoreDatabase both connect to master and share the progress and error state through
' InfoMessage.
Imports System.IO
Imports System.Data.SqlClient

Public Class frmSQLBackupRestore_Auto
    ''' <summary>
    ''' Label put in front of each console line that InfoMessage writes, set to "BACKUP name" or
    ''' "RESTORE name" by the operation that is running.
    ''' </summary>
    Dim m_strInfoContext As String
    ''' <summary>
    ''' Starts empty so GetConnectionString falls back to the application-wide string. After the
    ''' first GetConnectionString call it holds the master-catalog version of the string.
    ''' </summary>
    Dim m_strConnectionstring As String = ""
    Dim m_strDatabaseName As String
    Dim m_strServerName As String
    Private WithEvents OpenFileDialog1 As OpenFileDialog
    Private WithEvents SaveFileDialog1 As SaveFileDialog
    Dim m_strAction As String
    Private WithEvents m_tmr As New Timer
    Dim m_strBackupFile As String
    ''' <summary>
    ''' Stays at the Guid default unless the Guid constructor is used. The backup branch of the tick
    ''' uses this to choose between the configured file name and the per-database shared folder.
    ''' </summary>
    Private m_guidDatabaseID As Guid = New Guid
    ''' <summary>
    ''' Last error of severity above 10 reported through InfoMessage. It is cleared before each
    ''' backup or restore and checked after the main command, because such errors arrive as events
    ''' rather than as a SqlException.
    ''' </summary>
    Private m_strSqlError As String

    ''' <summary>
    ''' The connection string, backup file and database ID are all left at their defaults, so the
    ''' string is taken from the global settings.
    ''' </summary>
    Public Sub New(ByVal strAction As String)
        InitializeComponent()
        Me.m_strAction = strAction
    End Sub

    ''' <summary>
    ''' When a backup file is given, a restore uses it directly and no file dialog is shown.
    ''' </summary>
    Public Sub New(ByVal strConnectionstring As String, ByVal strAction As String, ByVal strBackupFile As String)
        InitializeComponent()
        Me.m_strAction = strAction
        Me.m_strConnectionstring = strConnectionstring
        Me.m_strBackupFile = strBackupFile
    End Sub

    Public Sub New(ByVal guidDatabaseID As Guid, ByVal strAction As String, ByVal strConnectionstring As String)
        InitializeComponent()
        Me.m_strAction = strAction
        Me.m_guidDatabaseID = guidDatabaseID
        Me.m_strConnectionstring = strConnectionstring
    End Sub

    ''' <summary>
    ''' Fills the server and database names, then rewrites the stored connection string to target
    ''' master. Once rewritten, the string is no longer empty, so a second call takes the Else
    ''' branch and reads "master" as the database name.
    ''' </summary>
    Private Sub GetConnectionString()
        If String.IsNullOrEmpty(m_strConnectionstring) = True Then
            Me.m_strServerName = ExtractConnectionString(ApplicationVariables.gConnectionString, True)
            Me.m_strDatabaseName = ExtractConnectionString(ApplicationVariables.gConnectionString, False)
            ' The connection is pointed at master so the target database can be backed up, set to
            ' single user and restored while nobody is using it. Only the catalog is changed; the
            ' other parts of the string are kept.
            Dim csbMaster As New SqlConnectionStringBuilder(ApplicationVariables.gConnectionString)
            csbMaster.InitialCatalog = "master"
            Me.m_strConnectionstring = csbMaster.ConnectionString
        Else
            Me.m_strServerName = ExtractConnectionString(m_strConnectionstring, True)
            Me.m_strDatabaseName = ExtractConnectionString(m_strConnectionstring, False)
            Dim csbMaster As New SqlConnectionStringBuilder(m_strConnectionstring)
            csbMaster.InitialCatalog = "master"
            Me.m_strConnectionstring = csbMaster.ConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Handles every info message from the connection. Severity above 10 is kept as an error. With
    ''' STATS=10 the server sends lines such as "30 percent processed."; stripping the suffix leaves
    ''' "30", which passes IsNumeric and moves the bar to 30. Any value outside 0 to 100 raises an
    ''' exception that the empty Catch ignores.
    ''' </summary>
    Friend Sub InfoMessage(ByVal sender As Object, ByVal e As SqlInfoMessageEventArgs)
        ' A test to detect:
        'PRINT '50 percent processed.'
        ' from SQL Server.
        Console.WriteLine("{0}: {1}", m_strInfoContext, e.Message)

        For Each sqlErr As SqlError In e.Errors
            ' Only the last such error is kept, because each one overwrites the previous one.
            If sqlErr.Class > 10 Then
                m_strSqlError = sqlErr.Message
            End If
        Next
        Dim strValue As String = Replace(e.Message, " percent processed.", "")
        Try
            If IsNumeric(strValue) = True Then
                ProgressBar1.Value = CInt(strValue)
            End If
        Catch ex As Exception

        End Try

        ' Process events, so that the progress bar gets repainted.
        Application.DoEvents()

    End Sub ' InfoMessage

    ''' <summary>
    ''' Performs backup of specified database to the given backup file.
    ''' </summary>
    ''' <param name="databaseName">Name of the database to backup. Eg. "Northwind"</param>
    ''' <param name="backupFilename">Full path to the backup file. Eg. "c:\temp\Northwind.bak"</param>
    Friend Sub BackupDatabase(ByVal databaseName As String, ByVal backupFilename As String)

        ' Only SqlException is logged and rethrown here; the InvalidOperationException raised from
        ' m_strSqlError passes straight to the caller.
        Try

            ' Must run before the connection is built, so that the connection goes to master
            ' rather than to the database being backed up.
            GetConnectionString()
            m_strInfoContext = "BACKUP " & databaseName
            m_strSqlError = Nothing

            Using conn As New SqlConnection(Me.m_strConnectionstring)

                ' Enable processing of internal application events during backups/restores.
                conn.FireInfoMessageEventOnUserErrors = True
                ' With FireInfoMessageEventOnUserErrors set, user errors reach this handler
                ' instead of throwing, so the m_strSqlError check below is the only failure signal
                ' for them.
                AddHandler conn.InfoMessage, AddressOf Me.InfoMessage

                ' Open a connection to the database.
                conn.Open()

                ' Get the basic SQL command to backup the database.
                Dim cmd As New SqlCommand
                With cmd
                    .Connection = conn
                    .CommandText = "SET NOCOUNT ON;"
                    ' Get rid of the footer data that says how many blocks were acquired.
                    '   eg. 3 percent processed.
                    '   eg. 6 percent processed.
                    .ExecuteNonQuery()

                    ' The database name and path are passed as parameters, which BACKUP accepts.
                    ' The path is resolved on the SQL Server machine, not the client. INIT
                    ' overwrites any earlier backup sets in the file, and STATS=10 produces the
                    ' progress messages every 10 percent.
                    .CommandText = "BACKUP DATABASE @DatabaseName TO DISK = @BackupFile WITH INIT, NOFORMAT, STATS=10;"
                    .Parameters.AddWithValue("@DatabaseName", databaseName)
                    .Parameters.AddWithValue("@BackupFile", backupFilename)
                    ' Zero removes the command time limit, so a large backup is not cut off.
                    .CommandTimeout = 0
                    ' Execute the backup command. This does all the work.
                    .ExecuteNonQuery()
                    If m_strSqlError IsNot Nothing Then
                        Throw New InvalidOperationException(m_strSqlError)
                    End If
                End With 'cmd

            End Using 'new SqlConnection()

        Catch ex As SqlException
            Console.WriteLine("Backup failed - {0}: {1}", ex.Number, ex.Message)
            Throw
        End Try

    End Sub 'BackupDatabase

    ''' <summary>
    ''' Performs a restore of the given database from the specified backup file.
    ''' </summary>
    ''' <param name="databaseName">Name of the database to restore. Eg. "Northwind"</param>
    ''' <param name="backupFilename">Full path to the backup file. Eg. "c:\temp\Northwind.bak"</param>
    Friend Sub RestoreDatabase(ByVal databaseName As String, ByVal backupFilename As String)

        ' Set the default common options.
        Dim blnSingleUsersOption As Boolean = True
        ' Both options are fixed, so the restore always forces single-user mode first and never
        ' adds REPLACE.
        Dim blnReplaceExistingOption As Boolean = False

        Try
            ' Call GetConnectionString so that the connection is made to master.
            GetConnectionString()
            m_strInfoContext = "RESTORE " & databaseName
            m_strSqlError = Nothing

            Using conn As New SqlConnection(Me.m_strConnectionstring)

                ' Enable processing of internal application events during backups/restores.
                conn.FireInfoMessageEventOnUserErrors = True
                AddHandler conn.InfoMessage, AddressOf Me.InfoMessage

                ' Open a connection to the database.
                conn.Open()

                ' Get the basic SQL command to restore the database.
                Dim cmd As New SqlCommand
                cmd.Connection = conn

                ' ALTER DATABASE takes no parameters, so the name is bracket-quoted with any "]"
                ' doubled. For example, a]b becomes [a]]b].
                Dim strQuotedName As String = "[" & Replace(databaseName, "]", "]]") & "]"

                ' Prime the database for single-user access.
                ' Already connected in master.
                If blnSingleUsersOption Then
                    ' ROLLBACK IMMEDIATE ends other sessions' open transactions so that the
                    ' restore can get exclusive access.
                    cmd.CommandText = String.Format("ALTER DATABASE {0} SET SINGLE_USER WITH ROLLBACK IMMEDIATE;", strQuotedName)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = String.Format("ALTER DATABASE {0} SET MULTI_USER;", strQuotedName)
                    cmd.ExecuteNonQuery()
                End If


                Try
                    ' Build the SQL Restore command options.
                    Dim strReplaceOption As String = "STATS=10"
                    If blnReplaceExistingOption = True Then
                        ' Add the REPLACE option for overwriting any existing database.
                        strReplaceOption = "REPLACE, " & strReplaceOption
                    End If

                    ' Execute the restore command. This does all the work.
                    cmd.CommandText = String.Format("RESTORE DATABASE @DatabaseName FROM DISK = @BackupFile WITH {0};", strReplaceOption)
                    ' Parameters are added only here. They must be cleared in the Finally block
                    ' before the ALTER statement reuses the same command.
                    cmd.Parameters.AddWithValue("@DatabaseName", databaseName)
                    cmd.Parameters.AddWithValue("@BackupFile", backupFilename)
                    cmd.CommandTimeout = 0
                    cmd.ExecuteNonQuery()
                    If m_strSqlError IsNot Nothing Then
                        Throw New InvalidOperationException(m_strSqlError)
                    End If

                Finally
                    ' Put the database back into normal multiuser access, to be safe.
                    If conn.State <> System.Data.ConnectionState.Open Then
                        ' Reopens a connection that the restore left unusable, so that MULTI_USER
                        ' can still be sent.
                        conn.Close()
                        conn.Open()
                    End If
                    cmd.Parameters.Clear()
                    ' Runs whether or not the restore succeeded, so the database never stays
                    ' locked in single-user mode.
                    cmd.CommandText = String.Format("ALTER DATABASE {0} SET MULTI_USER;", strQuotedName)
                    cmd.ExecuteNonQuery()
                End Try

            End Using

        Catch ex As SqlException
            Console.WriteLine("Restore failed - {0}: {1}", ex.Number, ex.Message)
            Throw
        End Try

    End Sub 'RestoreDatabase

    ''' <summary>
    ''' Splits the string on ";" and then on "=", returning the server value when blnserver is True
    ''' and otherwise the catalog value. Keys are matched with InStr, so "Data Source=SRV;Initial
    ''' Catalog=Db" gives "SRV" or "Db". If the key is missing, index 1 does not exist, the
    ''' exception is swallowed and the function returns Nothing.
    ''' </summary>
    Private Shared Function ExtractConnectionString(ByVal strConnection As String, ByVal blnserver As Boolean) As String

        Dim strarray() As String
        Dim strServer As String
        Dim strCatalog As String
        Dim strUID As String
        Dim strPWD As String
        Dim strarrayServer() As String
        Dim strarrayCatalog() As String
        Dim strarrayUID() As String
        Dim strarrayPWD() As String
        Dim i As Integer

        Try
            ' An empty or missing string returns "" without parsing.
            If String.IsNullOrEmpty(strConnection) = True Then
                Return ""
            End If

            strarray = Split(strConnection, ";")
            For i = 0 To strarray.Length - 1
                If InStr(strarray(i), "Data Source") > 0 Then
                    strServer = strarray(i)
                ElseIf InStr(strarray(i), "Initial Catalog") > 0 Then
                    strCatalog = strarray(i)
                ElseIf InStr(strarray(i), "User ID") > 0 Then
                    strUID = strarray(i)
                ElseIf InStr(strarray(i), "Password") > 0 Then
                    strPWD = strarray(i)
                End If
            Next

            strarrayServer = Split(strServer, "=")
            strarrayCatalog = Split(strCatalog, "=")
            strarrayUID = Split(strUID, "=")
            strarrayPWD = Split(strPWD, "=")

            If blnserver = True Then
                Return strarrayServer(1)
            Else
                Return strarrayCatalog(1)
            End If
        Catch ex As Exception

        End Try


    End Function

    ''' <summary>
    ''' Uses mdlStartUp.Settings.ConnectionString when no string was passed in, while
    ''' GetConnectionString reads ApplicationVariables.gConnectionString.
    ''' </summary>
    Private Sub frmDatabaseBackupRestore_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        Dim strConnectionString As String
        Dim strarray() As String
        Dim strServer As String
        Dim strCatalog As String
        Dim strUID As String
        Dim strPWD As String
        Dim strarrayServer() As String
        Dim strarrayCatalog() As String
        Dim strarrayUID() As String
        Dim strarrayPWD() As String

        Try
            If String.IsNullOrEmpty(m_strConnectionstring) = True Then
                If mdlStartUp.Settings.ConnectionString IsNot Nothing Then
                    strConnectionString = mdlStartUp.Settings.ConnectionString
                End If
            Else
                strConnectionString = m_strConnectionstring
            End If

            strarray = Split(strConnectionString, ";")
            For i = 0 To strarray.Length - 1
                If InStr(strarray(i), "Data Source") > 0 Then
                    strServer = strarray(i)
                ElseIf InStr(strarray(i), "Initial Catalog") > 0 Then
                    strCatalog = strarray(i)
                ElseIf InStr(strarray(i), "User ID") > 0 Then
                    strUID = strarray(i)
                ElseIf InStr(strarray(i), "Password") > 0 Then
                    strPWD = strarray(i)
                End If
            Next

            strarrayServer = Split(strServer, "=")
            strarrayCatalog = Split(strCatalog, "=")
            strarrayUID = Split(strUID, "=")
            strarrayPWD = Split(strPWD, "=")

            ' The boxes are filled only to show the target. The tick later passes cmbdatabase.Text
            ' as the database name. If either key is absent, this line throws, the Catch swallows
            ' it and the timer never starts.
            cmbserver.Text = strarrayServer(1)
            cmbdatabase.Text = strarrayCatalog(1)
            cmbserver.Enabled = False
            cmbdatabase.Enabled = False
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = 100
            ' A 100 ms delay lets the form appear before the blocking work starts in the tick.
            m_tmr.Interval = 100
            m_tmr.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    Private Sub m_tmr_Tick(sender As Object, e As EventArgs) Handles m_tmr.Tick
        ' A configured value of "-" turns the automatic run off, and the form just closes.
        Dim strBackupName As String = clsxConfigurations.GetValue("SQLBackupFileName")
        Dim strZipFile As String
        Dim blnIsZipped As Boolean = False

        ' Disabled first so the tick runs exactly once, even though the work below blocks the UI
        ' thread for a long time.
        Me.m_tmr.Enabled = False

        If strBackupName = "-" Then
            Me.Close()
            Exit Sub
        End If

        If LCase(Me.m_strAction) = "restore" Then
            If String.IsNullOrEmpty(m_strBackupFile) = True Then
                Me.ProgressBar1.Visible = True
                Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
                If Me.OpenFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                    Me.Close()
                    Exit Sub
                End If
                Me.m_strBackupFile = Me.OpenFileDialog1.FileName
            End If

            ' A .zip path is expected to unpack, in its own folder, a .bak with the same base
            ' name. For example, C:\b\Db.zip is extracted and C:\b\Db.bak is restored.
            If InStr(m_strBackupFile, ".zip") > 0 Then
                strZipFile = Me.m_strBackupFile
                m_strBackupFile = Replace(strZipFile, ".zip", ".bak")
                clsChilkatZip.UnZipFile(strZipFile, Path.GetDirectoryName(strZipFile))
                blnIsZipped = True
            End If
            ' Restores over the database named in the connection string, not any name stored
            ' inside the backup file.
            RestoreDatabase(cmbdatabase.Text, Me.m_strBackupFile)
            System.Threading.Thread.Sleep(1000)
            If blnIsZipped Then
                ' Both the archive and the extracted .bak are removed only after the restore call
                ' returns. An exception from the restore leaves them in place.
                File.Delete(strZipFile)
                File.Delete(Me.m_strBackupFile)
            End If
            Me.Close()
        ElseIf LCase(Me.m_strAction) = "backup" Then
            ' Backup the Database.
            Me.ProgressBar1.Visible = True
            'get dispatch folder path
            Dim folderpath As String = clsxDatabase.GetSharedFolder(ApplicationVariables.gConnectionString)

            ' Without a database ID, the configured value acts as a path prefix. A twelve-digit
            ' yyMMddHHmmss stamp and ".bak" are appended to it.
            If Me.m_guidDatabaseID = New Guid Then
                strBackupName = strBackupName & " " & Format(Now(), "yyMMddHHmmss") & ".bak"
                BackupDatabase(cmbdatabase.Text, strBackupName)
                System.Threading.Thread.Sleep(1000)
                strZipFile = Replace(strBackupName, "bak", "zip")
                clsChilkatZip.ZipFile(strBackupName, strZipFile)
                File.Delete(strBackupName)
                ' The file name is appended with no separator, so the shared folder path must
                ' already end in one.
                folderpath = folderpath & System.IO.Path.GetFileName(strZipFile)
                System.IO.File.Move(strZipFile, folderpath)
            Else
                ' With a database ID, the file goes into that database's shared folder under its
                ' own name. Here the .bak is kept next to the zip, and the zip is not moved.
                strBackupName = clsxDatabase.GetSharedFolder(Me.m_guidDatabaseID) & "\" & clsxDatabase.GetDatabaseName(Me.m_guidDatabaseID) & " " & Format(Now(), "yyMMddHHmmss") & ".bak"
                BackupDatabase(cmbdatabase.Text, strBackupName)
                System.Threading.Thread.Sleep(1000)
                strZipFile = Replace(strBackupName, "bak", "zip")
                clsChilkatZip.ZipFile(strBackupName, strZipFile)
            End If
            Me.Close()
        Else
            ' do nothing, just close it
            Me.Close()
        End If
    End Sub
End Class
