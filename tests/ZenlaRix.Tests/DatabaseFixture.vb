Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh data
''' folder, creates a database with the tables the adapters under test read and write, and points
''' ZenlaRix's configuration provider at it.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strDataFolder As String
    Public ReadOnly Property ConnectionString As String

    Private Shared ReadOnly s_Tables As String() = {
        "CREATE TABLE [xAttachmentType] ([AttachmentTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [AttachmentTypeDescription] NVARCHAR(50) NOT NULL)",
        "CREATE TABLE [eaMobileNewLocations] ([MobileNewLocationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [MobileNewLocationCode] NVARCHAR(50) NOT NULL, [SiteID] BIGINT NOT NULL)",
        "CREATE UNIQUE INDEX [IX_eaMobileNewLocations_Code] ON [eaMobileNewLocations] ([MobileNewLocationCode])"}

    Public Sub New()
        Dim strRoot As String = FindRepositoryRoot()
        Dim strDll As String = Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        If Not File.Exists(strDll) Then Run("dotnet", "build """ & Path.Combine(strRoot, "stubs", "SqlServer") & """ -v q")

        Dim tlFree As New TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Dim intPort As Integer = CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()

        m_strDataFolder = Path.Combine(Path.GetTempPath(), "zenlarix-tests-" & Guid.NewGuid().ToString("N"))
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
            Using scCommand As New SqlCommand("CREATE DATABASE [ZenlaRixTests]", scMaster)
                scCommand.ExecuteNonQuery()
            End Using
        End Using
        ConnectionString = strServer & "Initial Catalog=ZenlaRixTests"
        Execute(s_Tables)

        DirectCast(ZenlaRix.Configuration.ConfigurationProvider, ZenlaRix.DefaultConfigurationProvider).SetConnectionString(ConnectionString)
    End Sub

    ''' <summary>Runs plain T-SQL statements on the test database, e.g. to set up or change rows behind an adapter's back.</summary>
    Public Sub Execute(ParamArray strStatements As String())
        Using scConnection As New SqlConnection(ConnectionString)
            scConnection.Open()
            For Each strStatement As String In strStatements
                Using scCommand As New SqlCommand(strStatement, scConnection)
                    scCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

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

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of DatabaseFixture)
End Class
