Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' What the VB test projects' fixtures share: the repository's root and the program's SQL scripts,
''' free loopback ports, plain SQL on a catalog and starting a stand-in under stubs/.
''' </summary>
Public Module StandIns

    Public Function FindRepositoryRoot() As String
        Dim diFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While diFolder IsNot Nothing AndAlso Not File.Exists(Path.Combine(diFolder.FullName, "Enterprise.sln"))
            diFolder = diFolder.Parent
        End While
        If diFolder Is Nothing Then Throw New DirectoryNotFoundException("Enterprise.sln not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return diFolder.FullName
    End Function

    ''' <summary>
    ''' The program's own SQL script of this name (004_wsRAM/src/Asset System/SQL Scripts).
    ''' </summary>
    Public Function ReadSqlScript(ByVal strName As String) As String
        Return File.ReadAllText(Path.Combine(FindRepositoryRoot(), "004_wsRAM", "src", "Asset System", "SQL Scripts", strName))
    End Function

    Private ReadOnly s_rndPort As New Random(Process.GetCurrentProcess().Id Xor Environment.TickCount)

    ''' <summary>
    ''' A free loopback port below the ephemeral range (32768 up), from which the clients' own connections
    ''' of the test projects running beside this one take theirs: a port handed out there may be taken
    ''' before the stand-in binds it.
    ''' </summary>
    Public Function FreePort() As Integer
        Do
            Dim intPort As Integer = s_rndPort.Next(20000, 32000)
            Try
                Dim tlFree As New TcpListener(IPAddress.Loopback, intPort)
                tlFree.Start()
                tlFree.Stop()
                Return intPort
            Catch ex As SocketException
            End Try
        Loop
    End Function

    Public Sub ExecuteSql(ByVal strConnection As String, ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        Using scConnection As New SqlConnection(strConnection)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                scCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Starts a stand-in and waits (up to a minute) for its "listening on" line.
    ''' </summary>
    Public Function StartStandIn(ByVal strProgram As String, ByVal strArguments As String) As Process
        Dim prcServer As New Process With {.StartInfo = New ProcessStartInfo(strProgram, strArguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True}}
        Dim mreReady As New ManualResetEventSlim(False)
        Dim sbErrors As New Text.StringBuilder
        AddHandler prcServer.OutputDataReceived, Sub(s, e)
                                                     If e.Data IsNot Nothing AndAlso e.Data.StartsWith("listening on") Then mreReady.Set()
                                                 End Sub
        AddHandler prcServer.ErrorDataReceived, Sub(s, e)
                                                    If e.Data IsNot Nothing Then SyncLock sbErrors : sbErrors.AppendLine(e.Data) : End SyncLock
                                                End Sub
        prcServer.Start()
        prcServer.BeginOutputReadLine()
        prcServer.BeginErrorReadLine()
        If Not mreReady.Wait(TimeSpan.FromSeconds(60)) Then
            If Not prcServer.HasExited Then prcServer.Kill()
            Throw New InvalidOperationException(strProgram & " " & strArguments & " did not start: " & sbErrors.ToString())
        End If
        Return prcServer
    End Function

    ''' <summary>
    ''' Kills a stand-in (when started) and waits for it to end.
    ''' </summary>
    Public Sub StopStandIn(ByVal prcServer As Process)
        Try
            If prcServer IsNot Nothing AndAlso Not prcServer.HasExited Then prcServer.Kill()
            If prcServer IsNot Nothing Then prcServer.WaitForExit(5000)
        Catch ex As InvalidOperationException
        End Try
    End Sub

    Public Sub DeleteFolder(ByVal strFolder As String)
        Try
            Directory.Delete(strFolder, True)
        Catch ex As IOException
        End Try
    End Sub

End Module

''' <summary>
''' The SQL Server stand-in (stubs/SqlServer, built first when missing) on a free loopback port with a
''' fresh folder under the temp folder (its data there, or in the given subfolder); Dispose stops it
''' and deletes the folder.
''' </summary>
Public Class SqlServerStandIn
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    ''' <summary>The fresh folder, deleted on Dispose.</summary>
    Public ReadOnly Property Folder As String
    Public ReadOnly Property Port As Integer
    ''' <summary>The connection string's server part, to which "Initial Catalog=..." is added.</summary>
    Public ReadOnly Property Server As String

    Public Sub New(ByVal strFolderPrefix As String, Optional ByVal strDataSubfolder As String = Nothing)
        Dim strRoot As String = FindRepositoryRoot()
        Dim strDll As String = Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        If Not File.Exists(strDll) Then
            Using prcBuild As Process = Process.Start(New ProcessStartInfo("dotnet", "build """ & Path.Combine(strRoot, "stubs", "SqlServer") & """ -v q") With {.UseShellExecute = False})
                prcBuild.WaitForExit()
            End Using
        End If

        Port = FreePort()
        Folder = Path.Combine(Path.GetTempPath(), strFolderPrefix & Guid.NewGuid().ToString("N"))
        Dim strDataFolder As String = If(strDataSubfolder Is Nothing, Folder, Path.Combine(Folder, strDataSubfolder))
        Directory.CreateDirectory(strDataFolder)
        m_prcServer = StartStandIn("dotnet", """" & strDll & """ " & Port & " """ & strDataFolder & """")
        Server = "Data Source=127.0.0.1," & Port & ";User ID=sa;Password=sa;Pooling=false;"
    End Sub

    ''' <summary>
    ''' Creates the program's catalog from its own scripts (FensaFen_CreateDatabase.sql on master,
    ''' FensaFen_CreateTables.sql on the new catalog) and returns its connection string.
    ''' </summary>
    Public Function CreateProgramCatalog() As String
        ExecuteSql(Server & "Initial Catalog=master", ReadSqlScript("FensaFen_CreateDatabase.sql"))
        Dim strConnection As String = Server & "Initial Catalog=CyrofenAssetConsumableManagement"
        ExecuteSql(strConnection, ReadSqlScript("FensaFen_CreateTables.sql"))
        Return strConnection
    End Function

    ''' <summary>
    ''' Creates an empty catalog of this name and returns its connection string.
    ''' </summary>
    Public Function CreateCatalog(ByVal strName As String) As String
        ExecuteSql(Server & "Initial Catalog=master", "CREATE DATABASE [" & strName & "]")
        Return Server & "Initial Catalog=" & strName
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(m_prcServer)
        m_prcServer.Dispose()
        DeleteFolder(Folder)
    End Sub

End Class
