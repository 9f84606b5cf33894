Imports System.Data.SqlClient
Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), points the program's connection string at the
''' catalog the program names, and lets the start code's first run create the database there.
''' </summary>
Public Class StartServerFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-start-tests-")

        ConnectionString = "Data Source=127.0.0.1," & m_sqlServer.Port & ";Initial Catalog=" & ApplicationVariables.gStrDatabaseName & ";User ID=sa;Password=sa;Pooling=false"
        ApplicationVariables.gConnectionString = ConnectionString

        ' The program names its scripts beside its executable; under the test host they sit beside the tests
        Dim strScripts As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Asset System\SQL Scripts\"
        ApplicationVariables.gStrCreateDBFilePath = strScripts & "FensaFen_CreateDatabase.sql"
        ApplicationVariables.gStrCreateTableFilePath = strScripts & "FensaFen_CreateTables.sql"
        Global.My.MyApplication.CreateDatabase(ConnectionString)
    End Sub

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        ExecuteSql(ConnectionString, strSql, aspParams)
    End Sub

    ''' <summary>
    ''' Runs one job of StartJobs in a process started from this folder (Application.StartupPath), in a
    ''' working folder of its own that holds the settings file; waits for every run the job restarts
    ''' (they share the output) and returns their "> " lines and the settings file's text.
    ''' </summary>
    Public Function RunStart(ByRef strSettings As String, ByVal ParamArray astrJob() As String) As String()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "app-start-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Try
            Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Start.Tests.exe")
            Dim strArgs As String = """" & strExe & """ """ & ConnectionString & """ " & String.Join(" ", astrJob.Select(Function(s) """" & s & """"))
            Dim psiJob As New ProcessStartInfo("mono", strArgs) With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = strFolder}
            psiJob.EnvironmentVariables("MONO_IOMAP") = "all"
            Using prcJob As Process = Process.Start(psiJob)
                Dim tskOut = prcJob.StandardOutput.ReadToEndAsync()
                Dim tskErr = prcJob.StandardError.ReadToEndAsync()
                Assert.True(tskOut.Wait(240000) AndAlso tskErr.Wait(10000), "the start's screens did not close: " & String.Join(" ", astrJob))
                Assert.False(tskOut.Result.Contains("> TIMEOUT") OrElse tskOut.Result.Contains("> ERROR"), tskOut.Result & tskErr.Result)
                strSettings = File.ReadAllText(Directory.GetFiles(strFolder, "settings.xml", SearchOption.AllDirectories).Single())
                Return tskOut.Result.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) s.StartsWith("> ")).Select(Function(s) s.Substring(2).TrimEnd(ChrW(13))).ToArray()
            End Using
        Finally
            DeleteFolder(strFolder)
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("StartServer")>
Public Class StartServerCollection
    Implements ICollectionFixture(Of StartServerFixture)
End Class
