Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), points the program's connection string at the
''' catalog the program names, and lets the start code's first run create the database there.
''' </summary>
Public Class StartServerFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-start-tests-")

        ConnectionString = "Data Source=127.0.0.1," & m_sqlServer.Port & ";Initial Catalog=" & ApplicationVariables.gStrDatabaseName & ";User ID=sa;Password=sa;Pooling=false"
        ApplicationVariables.gConnectionString = ConnectionString

        ' The program names its scripts beside its executable; under the test host they sit beside the tests
        Dim strScripts As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\Asset System\SQL Scripts\"
        ApplicationVariables.gStrCreateDBFilePath = strScripts & "FensaFen_CreateDatabase.sql"
        ApplicationVariables.gStrCreateTableFilePath = strScripts & "FensaFen_CreateTables.sql"
        Global.My.MyApplication.CreateDatabase(ConnectionString)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("StartServer")>
Public Class StartServerCollection
    Implements ICollectionFixture(Of StartServerFixture)
End Class
