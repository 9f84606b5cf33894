Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh data
''' folder, points the program's connection string at the catalog the program names, and lets the
''' start code's first run create the database there.
''' </summary>
Public Class StartServerFixture
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strDataFolder As String
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        Dim strRoot As String = FindRepositoryRoot()
        Dim strDll As String = Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        If Not File.Exists(strDll) Then
            Using prcBuild As Process = Process.Start(New ProcessStartInfo("dotnet", "build """ & Path.Combine(strRoot, "stubs", "SqlServer") & """ -v q") With {.UseShellExecute = False})
                prcBuild.WaitForExit()
            End Using
        End If

        Dim tlFree As New TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Dim intPort As Integer = CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()

        m_strDataFolder = Path.Combine(Path.GetTempPath(), "app-start-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_strDataFolder)
        m_prcServer = Process.Start(New ProcessStartInfo("dotnet", """" & strDll & """ " & intPort & " """ & m_strDataFolder & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True})
        Dim strLine As String = m_prcServer.StandardOutput.ReadLine()
        If strLine Is Nothing OrElse Not strLine.StartsWith("listening on") Then
            Throw New InvalidOperationException("SQL Server stand-in did not start: " & strLine & " " & m_prcServer.StandardError.ReadToEnd())
        End If

        ConnectionString = "Data Source=127.0.0.1," & intPort & ";Initial Catalog=" & ApplicationVariables.gStrDatabaseName & ";User ID=sa;Password=sa;Pooling=false"
        ApplicationVariables.gConnectionString = ConnectionString

        ' The program names its scripts beside its executable; under the test host they sit beside the tests
        Dim strScripts As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Asset System\SQL Scripts\"
        ApplicationVariables.gStrCreateDBFilePath = strScripts & "FensaFen_CreateDatabase.sql"
        ApplicationVariables.gStrCreateTableFilePath = strScripts & "FensaFen_CreateTables.sql"
        Global.My.MyApplication.CreateDatabase(ConnectionString)
    End Sub

    Private Shared Function FindRepositoryRoot() As String
        Dim diFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While diFolder IsNot Nothing AndAlso Not File.Exists(Path.Combine(diFolder.FullName, "Enterprise.sln"))
            diFolder = diFolder.Parent
        End While
        If diFolder Is Nothing Then Throw New DirectoryNotFoundException("Enterprise.sln not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return diFolder.FullName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not m_prcServer.HasExited Then m_prcServer.Kill()
            m_prcServer.WaitForExit(5000)
        Catch ex As InvalidOperationException
        End Try
        m_prcServer.Dispose()
        Try
            Directory.Delete(m_strDataFolder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class

<CollectionDefinition("StartServer")>
Public Class StartServerCollection
    Implements ICollectionFixture(Of StartServerFixture)
End Class
