''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates the program's database from its own
''' scripts (FensaFen_CreateDatabase.sql on master, FensaFen_CreateTables.sql on the new catalog) and
''' points the program's connection string at it.
''' </summary>
Public Class FormsDatabase
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-forms-tests-")
        ConnectionString = m_sqlServer.CreateProgramCatalog()
    End Sub

    Public Sub Execute(ByVal strSql As String, ByVal ParamArray aspParams() As Data.SqlClient.SqlParameter)
        ExecuteSql(ConnectionString, strSql, aspParams)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class
