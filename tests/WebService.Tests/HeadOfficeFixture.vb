Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Starts the SQL Server stand-in (head-office catalog HQ with the tables the tests use) and the head-office
''' web service stand-in on free loopback ports; stops both at the end.
''' </summary>
Public Class HeadOfficeFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As Process
    Private ReadOnly m_webService As Process
    Private ReadOnly m_dataFolder As String

    Public ReadOnly ConnectionString As String
    Public ReadOnly Url As String

    Public Sub New()
        m_dataFolder = Path.Combine(Path.GetTempPath(), "WebService.Tests." & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_dataFolder)

        Dim sqlPort As Integer = FreePort()
        m_sqlServer = Start("dotnet", """" & Built("SqlServer", "net10.0", "SqlServer.dll") & """ " & sqlPort & " """ & m_dataFolder & """")
        ConnectionString = "Data Source=127.0.0.1," & sqlPort & ";Initial Catalog=HQ;User ID=sa;Password=x"
        Try
            CreateDatabase()
            Dim wsPort As Integer = FreePort()
            m_webService = Start("mono", """" & Built("WebService", "net48", "WebService.exe") & """ " & wsPort & " """ & ConnectionString & """")
            Url = "http://127.0.0.1:" & wsPort & "/CyrofenWebService.asmx"
        Catch
            Dispose()
            Throw
        End Try
    End Sub

    ''' <summary>Runs SQL on the head-office database directly (seeding and checking what the service wrote).</summary>
    Public Function Query(strSQL As String) As DataTable
        Using connection As New SqlConnection(ConnectionString)
            connection.Open()
            Using da As New SqlDataAdapter(strSQL, connection)
                Dim dt As New DataTable
                da.Fill(dt)
                Return dt
            End Using
        End Using
    End Function

    ''' <summary>The head office's catalog, made with the program's own schema script.</summary>
    Private Sub CreateDatabase()
        Using connection As New SqlConnection(ConnectionString.Replace("Initial Catalog=HQ", "Initial Catalog=master"))
            connection.Open()
            Using command As New SqlCommand("CREATE DATABASE HQ", connection)
                command.ExecuteNonQuery()
            End Using
        End Using
        Dim script As String = File.ReadAllText(Path.Combine(RepoRoot(), "004_wsRAM", "src", "Asset System", "SQL Scripts", "FensaFen_CreateTables.sql"))
        For Each batch In Text.RegularExpressions.Regex.Split(script, "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
            If batch.Trim().Length > 0 Then Query(batch)
        Next
    End Sub

    Private Shared Function RepoRoot() As String
        Dim folder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until Directory.Exists(Path.Combine(folder.FullName, "stubs")) AndAlso Directory.Exists(Path.Combine(folder.FullName, "004_wsRAM"))
            folder = folder.Parent
            If folder Is Nothing Then Throw New DirectoryNotFoundException("the repository root was not found above the test folder")
        Loop
        Return folder.FullName
    End Function

    Private Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
        Return port
    End Function

    ''' <summary>The newest build of a stand-in under stubs/ (Debug or Release).</summary>
    Private Shared Function Built(project As String, framework As String, file As String) As String
        Dim found = (From config In {"Debug", "Release"}
                     Let f = New FileInfo(Path.Combine(RepoRoot(), "stubs", project, "bin", config, framework, file))
                     Where f.Exists Order By f.LastWriteTimeUtc Descending Select f.FullName).FirstOrDefault()
        If found Is Nothing Then Throw New FileNotFoundException("Build stubs/" & project & " first: " & file & " not found")
        Return found
    End Function

    ''' <summary>Starts a stand-in and waits for its "listening on" line.</summary>
    Private Shared Function Start(program As String, arguments As String) As Process
        Dim info As New ProcessStartInfo(program, arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}
        Dim p As New Process With {.StartInfo = info}
        Dim ready As New ManualResetEventSlim(False)
        Dim errors As New Text.StringBuilder
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             If e.Data IsNot Nothing AndAlso e.Data.StartsWith("listening on") Then ready.Set()
                                         End Sub
        AddHandler p.ErrorDataReceived, Sub(s, e)
                                            If e.Data IsNot Nothing Then SyncLock errors : errors.AppendLine(e.Data) : End SyncLock
                                        End Sub
        p.Start()
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        If Not ready.Wait(TimeSpan.FromSeconds(60)) Then
            If Not p.HasExited Then p.Kill()
            Throw New InvalidOperationException(program & " " & arguments & " did not start: " & errors.ToString())
        End If
        Return p
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In {m_webService, m_sqlServer}
            Try
                If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill()
                If p IsNot Nothing Then p.WaitForExit(5000)
            Catch ex As InvalidOperationException
            End Try
        Next
        Try
            Directory.Delete(m_dataFolder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
