Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates the program's database from its own
''' scripts (FensaFen_CreateDatabase.sql on master, FensaFen_CreateTables.sql on the new catalog) and
''' points the program's connection string at it.
''' </summary>
Public Class ReportsDatabase
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String
    ''' <summary>
    ''' The working folder of the report screens' process: the program's settings file lies below it.
    ''' </summary>
    Public ReadOnly Property WorkFolder As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-reports-tests-", "sql")
        WorkFolder = Path.Combine(m_sqlServer.Folder, "work")
        ConnectionString = m_sqlServer.CreateProgramCatalog()

        SetGlobal("gConnectionString", ConnectionString)

        ' The program's settings file (the generated data adapters read the connection string from it),
        ' where its Windows path lands under MONO_IOMAP: below the working folder.
        Dim strSettings As String = Path.Combine(WorkFolder, "C:", "ProgramData", "Valtatia Pty Ltd", "Cyrofen Asset Consumable Manager")
        Directory.CreateDirectory(strSettings)
        File.WriteAllText(Path.Combine(strSettings, "settings.xml"),
                          "<?xml version=""1.0"" encoding=""utf-8""?>" & vbLf & "<Settings>" & vbLf &
                          "<ConnectionString>" & ConnectionString & "</ConnectionString>" & vbLf & "</Settings>" & vbLf)
    End Sub

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As SqlParameter)
        ExecuteSql(ConnectionString, strSql, aspParams)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class
