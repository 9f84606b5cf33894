Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer) on a free loopback port with a fresh data
''' folder, creates the program's database from its own scripts (FensaFen_CreateDatabase.sql on
''' master, FensaFen_CreateTables.sql on the new catalog) and points the program's connection
''' string at it.
''' </summary>
Public Class ReportsDatabase
    Implements IDisposable

    Private ReadOnly m_prcServer As Process
    Private ReadOnly m_strBaseFolder As String
    Public ReadOnly Property ConnectionString As String
    ''' <summary>
    ''' The working folder of the report screens' process: the program's settings file lies below it.
    ''' </summary>
    Public ReadOnly Property WorkFolder As String

    Public Sub New()
        Dim strRoot As String = FindRepositoryRoot()
        Dim strDll As String = Path.Combine(strRoot, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
        If Not File.Exists(strDll) Then Run("dotnet", "build """ & Path.Combine(strRoot, "stubs", "SqlServer") & """ -v q")

        Dim tlFree As New TcpListener(IPAddress.Loopback, 0)
        tlFree.Start()
        Dim intPort As Integer = CType(tlFree.LocalEndpoint, IPEndPoint).Port
        tlFree.Stop()

        m_strBaseFolder = Path.Combine(Path.GetTempPath(), "app-reports-tests-" & Guid.NewGuid().ToString("N"))
        Dim strDataFolder As String = Path.Combine(m_strBaseFolder, "sql")
        WorkFolder = Path.Combine(m_strBaseFolder, "work")
        Directory.CreateDirectory(strDataFolder)
        m_prcServer = Process.Start(New ProcessStartInfo("dotnet", """" & strDll & """ " & intPort & " """ & strDataFolder & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .CreateNoWindow = True})
        Dim strLine As String = m_prcServer.StandardOutput.ReadLine()
        If strLine Is Nothing OrElse Not strLine.StartsWith("listening on") Then
            Throw New InvalidOperationException("SQL Server stand-in did not start: " & strLine & " " & m_prcServer.StandardError.ReadToEnd())
        End If

        Dim strScripts As String = Path.Combine(strRoot, "004_wsRAM", "src", "Asset System", "SQL Scripts")
        Dim strServer As String = "Data Source=127.0.0.1," & intPort & ";User ID=sa;Password=sa;Pooling=false;"
        Execute(strServer & "Initial Catalog=master", File.ReadAllText(Path.Combine(strScripts, "FensaFen_CreateDatabase.sql")))
        ConnectionString = strServer & "Initial Catalog=CyrofenAssetConsumableManagement"
        Execute(ConnectionString, File.ReadAllText(Path.Combine(strScripts, "FensaFen_CreateTables.sql")))

        SetGlobal("gConnectionString", ConnectionString)

        ' The program's settings file (the generated data adapters read the connection string from it),
        ' where its Windows path lands under MONO_IOMAP: below the working folder.
        Dim strSettings As String = Path.Combine(WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager")
        Directory.CreateDirectory(strSettings)
        File.WriteAllText(Path.Combine(strSettings, "settings.xml"),
                          "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<Settings>" & vbLf &
                          "<ConnectionString>" & ConnectionString & "</ConnectionString>" & vbLf & "</Settings>" & vbLf)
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

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        Execute(ConnectionString, strSql, aspParams)
    End Sub

    ''' <summary>
    ''' Sets one of the program's globals (the Friend module ApplicationVariables), as its screens do.
    ''' </summary>
    Public Shared Sub SetGlobal(ByVal strName As String, ByVal objValue As Object)
        Dim tyGlobals As Type = GetType(frmReportsViewer).Assembly.GetType("ApplicationVariables", True)
        tyGlobals.GetField(strName, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, objValue)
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
            Directory.Delete(m_strBaseFolder, True)
        Catch ex As IOException
        End Try
    End Sub

End Class
