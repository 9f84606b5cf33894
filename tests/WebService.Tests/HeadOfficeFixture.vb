Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb; head-office catalog HQ with the tables the tests use)
''' and the head-office web service stand-in on free loopback ports; stops both at the end.
''' </summary>
Public Class HeadOfficeFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Private ReadOnly m_webService As Process

    Public ReadOnly ConnectionString As String
    Public ReadOnly Url As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("WebService.Tests.")
        ConnectionString = "Data Source=127.0.0.1," & m_sqlServer.Port & ";Initial Catalog=HQ;User ID=sa;Password=x"
        Try
            CreateDatabase()
            Dim wsPort As Integer = FreePort()
            m_webService = StartStandIn("mono", """" & Built("WebService", "net48", "WebService.exe") & """ " & wsPort & " """ & ConnectionString & """")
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
        m_sqlServer.CreateCatalog("HQ")
        For Each batch In Text.RegularExpressions.Regex.Split(ReadSqlScript("FensaFen_CreateTables.sql"), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
            If batch.Trim().Length > 0 Then Query(batch)
        Next
    End Sub

    ''' <summary>The newest build of a stand-in under stubs/ (Debug or Release).</summary>
    Private Shared Function Built(project As String, framework As String, file As String) As String
        Dim found = (From config In {"Debug", "Release"}
                     Let f = New FileInfo(Path.Combine(FindRepositoryRoot(), "stubs", project, "bin", config, framework, file))
                     Where f.Exists Order By f.LastWriteTimeUtc Descending Select f.FullName).FirstOrDefault()
        If found Is Nothing Then Throw New FileNotFoundException("Build stubs/" & project & " first: " & file & " not found")
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        StopStandIn(m_webService)
        m_sqlServer.Dispose()
    End Sub
End Class
