Imports System.Data.SqlClient
Imports System.Diagnostics
Imports Xunit

Public Class ReportItemsTests
    Implements IClassFixture(Of ReportsDatabase)

    Private ReadOnly m_db As ReportsDatabase

    Public Sub New(ByVal db As ReportsDatabase)
        m_db = db
    End Sub

    <Fact>
    Public Sub Explore()
        Dim astrItems() As String = IO.File.ReadAllLines("/tmp/rep/items.txt")
        For Each strSql As String In IO.File.ReadAllText("/tmp/rep/seed.sql").Split({";" & vbLf}, StringSplitOptions.RemoveEmptyEntries)
            If strSql.Trim() <> "" Then m_db.Execute(strSql)
        Next
        Dim strExe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.Reports.Tests.exe")
        Dim psiJob As New ProcessStartInfo("mono", """" & strExe & """ """ & m_db.ConnectionString & """ " & String.Join(" ", astrItems.Select(Function(s) """" & s & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        psiJob.EnvironmentVariables("MONO_IOMAP") = "all" : psiJob.EnvironmentVariables("REPORT_TRACE") = "Index was out"
        Using prcJob As Process = Process.Start(psiJob)
            Dim tskOut = prcJob.StandardOutput.ReadToEndAsync()
            Dim tskErr = prcJob.StandardError.ReadToEndAsync()
            prcJob.WaitForExit(120000)
            Dim sb As New Text.StringBuilder(tskOut.Result & vbLf & "STDERR" & vbLf & tskErr.Result & vbLf & "LOG" & vbLf)
            Using cn As New SqlConnection(m_db.ConnectionString)
                cn.Open()
                Using rd = New SqlCommand("SELECT * FROM xErrorLogging", cn).ExecuteReader()
                    While rd.Read()
                        For i = 0 To rd.FieldCount - 1
                            sb.Append(Convert.ToString(rd(i))).Append(" | ")
                        Next
                        sb.Append(vbLf)
                    End While
                End Using
            End Using
            IO.File.WriteAllText("/tmp/rep/out.txt", sb.ToString())
        End Using
    End Sub
End Class
