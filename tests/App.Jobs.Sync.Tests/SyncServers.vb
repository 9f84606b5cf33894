Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in on a free loopback port with two catalogs made from the program's
''' own scripts: the program's database (the program's connection string points at it) and a
''' head office's ("HQ"), which the head-office web service stand-in serves on another free port.
''' </summary>
Public Class SyncServers
    Implements IDisposable

    Private ReadOnly m_prcSqlServer As Process
    Private ReadOnly m_prcWebService As Process
    Private ReadOnly m_strDataFolder As String

    Public ReadOnly Property ConnectionString As String
    Public ReadOnly Property HQConnectionString As String
    Public ReadOnly Property WebServiceUrl As String

    Public Sub New()
        Dim strRoot As String = FindRepositoryRoot()
        m_strDataFolder = Path.Combine(Path.GetTempPath(), "app-jobs-sync-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_strDataFolder)

        Dim intSqlPort As Integer = FreePort()
        m_prcSqlServer = Start("dotnet", """" & Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll") & """ " & intSqlPort & " """ & m_strDataFolder & """")
        Dim strServer As String = "Data Source=127.0.0.1," & intSqlPort & ";User ID=sa;Password=sa;Pooling=false;"
        Dim strScripts As String = Path.Combine(strRoot, "004_wsRAM", "src", "Asset System", "SQL Scripts")
        Dim strTables As String = File.ReadAllText(Path.Combine(strScripts, "FensaFen_CreateTables.sql"))

        Execute(strServer & "Initial Catalog=master", File.ReadAllText(Path.Combine(strScripts, "FensaFen_CreateDatabase.sql")))
        ConnectionString = strServer & "Initial Catalog=CyrofenAssetConsumableManagement"
        Execute(ConnectionString, strTables)
        ApplicationVariables.gConnectionString = ConnectionString

        Execute(strServer & "Initial Catalog=master", "CREATE DATABASE HQ")
        HQConnectionString = strServer & "Initial Catalog=HQ"
        Execute(HQConnectionString, strTables)

        Dim intWebPort As Integer = FreePort()
        m_prcWebService = Start("mono", """" & Path.Combine(strRoot, "stubs", "WebService", "bin", "Debug", "net48", "WebService.exe") & """ " & intWebPort & " """ & HQConnectionString & """")
        WebServiceUrl = "http://127.0.0.1:" & intWebPort & "/CyrofenWebService.asmx"
    End Sub

    Public Sub Execute(ByVal strConnection As String, ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        Using scConnection As New SqlConnection(strConnection)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal strConnection As String, ByVal strSql As String) As Object
        Using scConnection As New SqlConnection(strConnection)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                Return scCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Shared Function FreePort() As Integer
        Dim tlFree As New TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Dim intPort As Integer = CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()
        Return intPort
    End Function

    ''' <summary>
    ''' Starts a stand-in and waits for its "listening on" line.
    ''' </summary>
    Private Shared Function Start(ByVal strProgram As String, ByVal strArguments As String) As Process
        Dim prcServer As New Process With {.StartInfo = New ProcessStartInfo(strProgram, strArguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}}
        Dim mreReady As New ManualResetEventSlim(False)
        AddHandler prcServer.OutputDataReceived, Sub(s, e)
                                                     If e.Data IsNot Nothing AndAlso e.Data.StartsWith("listening on") Then mreReady.Set()
                                                 End Sub
        AddHandler prcServer.ErrorDataReceived, Sub(s, e) Console.Error.WriteLine(e.Data)
        prcServer.Start()
        prcServer.BeginOutputReadLine()
        prcServer.BeginErrorReadLine()
        If Not mreReady.Wait(TimeSpan.FromSeconds(60)) Then
            If Not prcServer.HasExited Then prcServer.Kill()
            Throw New InvalidOperationException(strProgram & " " & strArguments & " did not start")
        End If
        Return prcServer
    End Function

    Private Shared Function FindRepositoryRoot() As String
        Dim diFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While diFolder IsNot Nothing AndAlso Not File.Exists(Path.Combine(diFolder.FullName, "Enterprise.sln"))
            diFolder = diFolder.Parent
        End While
        If diFolder Is Nothing Then Throw New DirectoryNotFoundException("Enterprise.sln not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return diFolder.FullName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each prcServer As Process In {m_prcWebService, m_prcSqlServer}
            Try
                If prcServer IsNot Nothing AndAlso Not prcServer.HasExited Then prcServer.Kill()
                If prcServer IsNot Nothing Then prcServer.WaitForExit(5000)
            Catch ex As InvalidOperationException
            End Try
        Next
        Try
            Directory.Delete(m_strDataFolder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class

<CollectionDefinition("SyncServers")>
Public Class SyncServersCollection
    Implements ICollectionFixture(Of SyncServers)
End Class
