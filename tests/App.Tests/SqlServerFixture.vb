Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh data
''' folder, creates the test database and the tables the tests use, and points the program's
''' connection string (ApplicationVariables.gConnectionString) at it.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strDataFolder As String
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        Dim strRoot As String = FindRepositoryRoot()
        Dim strDll As String = Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        If Not File.Exists(strDll) Then Run("dotnet", "build """ & Path.Combine(strRoot, "stubs", "SqlServer") & """ -v q")

        Dim tlFree As New TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Dim intPort As Integer = CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()

        m_strDataFolder = Path.Combine(Path.GetTempPath(), "app-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_strDataFolder)
        m_prcServer = Process.Start(New ProcessStartInfo("dotnet", """" & strDll & """ " & intPort & " """ & m_strDataFolder & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True})
        Dim strLine As String = m_prcServer.StandardOutput.ReadLine()
        If strLine Is Nothing OrElse Not strLine.StartsWith("listening on") Then
            Throw New InvalidOperationException("SQL Server stand-in did not start: " & strLine & " " & m_prcServer.StandardError.ReadToEnd())
        End If

        Dim strServer As String = "Data Source=127.0.0.1," & intPort & ";User ID=sa;Password=sa;Pooling=false;"
        Using scMaster As New SqlConnection(strServer & "Initial Catalog=master")
            scMaster.Open()
            Using scCommand As New SqlCommand("CREATE DATABASE [CyrofenAssetConsumableManagement]", scMaster)
                scCommand.ExecuteNonQuery()
            End Using
        End Using
        ConnectionString = strServer & "Initial Catalog=CyrofenAssetConsumableManagement"
        ApplicationVariables.gConnectionString = ConnectionString

        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            For Each strStatement As String In TableScripts()
                Using scCommand As New SqlCommand(strStatement, scConnection)
                    scCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' The program's schema script when the repository has it, else the tables these tests use.
    ''' </summary>
    Private Shared Function TableScripts() As IEnumerable(Of String)
        Dim strScript As String = Path.Combine(FindRepositoryRoot(), "004_wsRAM", "src", "Asset System", "SQL Scripts", "FensaFen_CreateTables.sql")
        If File.Exists(strScript) Then
            Return Text.RegularExpressions.Regex.Split(File.ReadAllText(strScript), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase) _
                       .Where(Function(s) s.Trim().Length > 0)
        End If
        Return {
            "CREATE TABLE [eaRegion] ([RegionID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [RegionName] NVARCHAR(50) NULL, [RegionDescription] NVARCHAR(100) NULL, " &
                "[RegionNote] NVARCHAR(255) NULL, [RegionIsActive] BIT NULL, [RegionGuid] UNIQUEIDENTIFIER NULL)",
            "CREATE TABLE [xConfigurations] ([ConfigurationKey] NVARCHAR(100) NOT NULL PRIMARY KEY, [ConfigurationValue] NVARCHAR(MAX) NULL, [ConfigurationPC] NVARCHAR(100) NULL)"}
    End Function

    Private Shared Function FindRepositoryRoot() As String
        Dim diFolder As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While diFolder IsNot Nothing AndAlso Not File.Exists(Path.Combine(diFolder.FullName, "Enterprise.sln"))
            diFolder = diFolder.Parent
        End While
        If diFolder Is Nothing Then Throw New DirectoryNotFoundException("Enterprise.sln not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return diFolder.FullName
    End Function

    Private Shared Sub Run(ByVal strFile As String, ByVal strArguments As String)
        Using prcBuild As Process = Process.Start(New ProcessStartInfo(strFile, strArguments) With {.UseShellExecute = False})
            prcBuild.WaitForExit()
        End Using
    End Sub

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

<CollectionDefinition("SqlServer")>
Public Class SqlServerCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
