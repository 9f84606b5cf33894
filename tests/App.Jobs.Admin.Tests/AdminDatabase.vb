Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh data
''' folder, creates the program's database from its own scripts, and runs the jobs (AdminJob) in
''' processes started from this folder, with a work folder holding the program's settings file.
''' </summary>
Public Class AdminDatabase
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property WorkFolder As String
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-jobs-admin-tests-", "sql")
        WorkFolder = Path.Combine(m_sqlServer.Folder, "work")

        ConnectionString = m_sqlServer.Server & "Initial Catalog=" & ApplicationVariables.gStrDatabaseName
        Dim strScripts As String = Path.Combine(FindRepositoryRoot(), "004_wsRAM", "src", "Asset System", "SQL Scripts")
        ApplicationVariables.gStrCreateDBFilePath = Path.Combine(strScripts, "FensaFen_CreateDatabase.sql")
        ApplicationVariables.gStrCreateTableFilePath = Path.Combine(strScripts, "FensaFen_CreateTables.sql")
        Global.My.MyApplication.CreateDatabase(ConnectionString)

        ' The program's settings file, where a Windows path lands under MONO_IOMAP: below the work folder.
        Dim strSettings As String = Path.Combine(WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager")
        Directory.CreateDirectory(strSettings)
        File.WriteAllText(Path.Combine(strSettings, "settings.xml"),
                          "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<Settings>" & vbLf &
                          "<ConnectionString>" & ConnectionString & "</ConnectionString>" & vbLf & "<LabelActivate>True</LabelActivate>" & vbLf &
                          "<BartenderPath>/bin/true</BartenderPath>" & vbLf & "<csvLabelPath>" & Path.Combine(WorkFolder, "labels.csv") & "</csvLabelPath>" & vbLf &
                          "<AssetLabel>" & Path.Combine(WorkFolder, "asset.btw") & "</AssetLabel>" & vbLf & "<EmployeeLabel>" & Path.Combine(WorkFolder, "employee.btw") & "</EmployeeLabel>" & vbLf & "</Settings>" & vbLf)
        ' The label layouts the settings name
        File.WriteAllText(Path.Combine(WorkFolder, "asset.btw"), "")
        File.WriteAllText(Path.Combine(WorkFolder, "employee.btw"), "")
    End Sub

    ''' <summary>
    ''' An empty catalog of this name on the same stand-in (an outside database); its connection string.
    ''' </summary>
    Public Function CreateCatalog(ByVal strName As String) As String
        Return m_sqlServer.CreateCatalog(strName)
    End Function

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        ExecuteSql(ConnectionString, strSql, aspParams)
    End Sub

    Public Function Scalar(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter) As Object
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Return scCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs one job (AdminJob) in a process of its own and returns its "> " lines; fails the test
    ''' when the job throws or hangs.
    ''' </summary>
    Public Function RunJob(ByVal ParamArray astrArgs() As String) As String()
        Return RunJob(False, astrArgs)
    End Function

    ''' <summary>
    ''' Runs one job; with blnMayFail the job may end in an error ("ERROR ..." line), and every line
    ''' of its output is returned (the program's own console lines too).
    ''' </summary>
    Public Function RunJob(ByVal blnMayFail As Boolean, ByVal ParamArray astrArgs() As String) As String()
        Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Jobs.Admin.Tests.exe")
        Dim psiJob As New ProcessStartInfo("mono", """" & strExe & """ " & String.Join(" ", astrArgs.Select(Function(s) """" & s & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = WorkFolder}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
        ' Mono's file dialog keeps its last folder under HOME (~/.mono) and opens on HOME/Desktop first:
        ' the jobs keep theirs in the work folder
        psiJob.EnvironmentVariables("HOME") = WorkFolder
        IO.Directory.CreateDirectory(Path.Combine(WorkFolder, "Desktop"))
        Dim strOut As String = Nothing, strErr As String = Nothing
        Dim intExitCode As Integer? = RunScreensProcess(psiJob, 120000, strOut, strErr)
        If intExitCode Is Nothing Then Assert.Fail("the job's screens did not close: " & strOut)
        Dim astrLines() As String = strOut.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.TrimEnd(ChrW(13))).ToArray()
        If blnMayFail Then Return astrLines.Select(Function(s) If(s.StartsWith("> "), s.Substring(2), s)).ToArray()
        Assert.True(intExitCode = 0, strOut & strErr)
        Return astrLines.Where(Function(s) s.StartsWith("> ")).Select(Function(s) s.Substring(2)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("AdminDatabase")>
Public Class AdminDatabaseCollection
    Implements ICollectionFixture(Of AdminDatabase)
End Class
