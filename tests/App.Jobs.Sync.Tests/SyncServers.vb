Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb) with two catalogs made from the program's own
''' scripts: the program's database (the program's connection string points at it) and a head office's
''' ("HQ"), which the head-office web service stand-in serves on another free port.
''' </summary>
Public Class SyncServers
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Private ReadOnly m_prcWebService As Process

    Public ReadOnly Property ConnectionString As String
    Public ReadOnly Property HQConnectionString As String
    Public ReadOnly Property WebServiceUrl As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-jobs-sync-tests-")
        ConnectionString = m_sqlServer.CreateProgramCatalog()
        ApplicationVariables.gConnectionString = ConnectionString
        ' The program's settings file (the generated data adapters read the connection string from it),
        ' where its Windows path lands under MONO_IOMAP: below the working folder, here the stand-in's.
        Dim strSettings As String = Path.Combine(m_sqlServer.Folder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager")
        Directory.CreateDirectory(strSettings)
        File.WriteAllText(Path.Combine(strSettings, "settings.xml"),
                          "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<Settings>" & vbLf &
                          "<ConnectionString>" & ConnectionString & "</ConnectionString>" & vbLf & "</Settings>" & vbLf)
        Environment.CurrentDirectory = m_sqlServer.Folder

        HQConnectionString = m_sqlServer.CreateCatalog("HQ")
        Execute(HQConnectionString, ReadSqlScript("FensaFen_CreateTables.sql"))

        Dim intWebPort As Integer = FreePort()
        m_prcWebService = StartStandIn("mono", """" & Path.Combine(FindRepositoryRoot(), "stubs", "WebService", "bin", "Debug", "net48", "WebService.exe") & """ " & intWebPort & " """ & HQConnectionString & """")
        WebServiceUrl = "http://127.0.0.1:" & intWebPort & "/CyrofenWebService.asmx"
    End Sub

    Public Sub Execute(ByVal strConnection As String, ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        ExecuteSql(strConnection, strSql, aspParams)
    End Sub

    Public Function Scalar(ByVal strConnection As String, ByVal strSql As String) As Object
        Using scConnection As New SqlConnection(strConnection)
            scConnection.Open()
            Using scCommand As New SqlCommand(strSql, scConnection)
                Return scCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(m_prcWebService)
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("SyncServers")>
Public Class SyncServersCollection
    Implements ICollectionFixture(Of SyncServers)
End Class
