Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates the program's database from its own
''' scripts (FensaFen_CreateDatabase.sql on master, FensaFen_CreateTables.sql on the new catalog, with
''' their seeded rows, e.g. condition Good, reason No Reason, user admin, the transaction types) and
''' points ZenlaRix's configuration provider at it.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("zenlarix-tests-")
        ConnectionString = m_sqlServer.CreateProgramCatalog()

        DirectCast(ZenlaRix.Configuration.ConfigurationProvider, ZenlaRix.DefaultConfigurationProvider).SetConnectionString(ConnectionString)
    End Sub

    ''' <summary>Runs plain T-SQL statements on the test database, e.g. to set up or change rows behind an adapter's back.</summary>
    Public Sub Execute(ParamArray strStatements As String())
        For Each strStatement As String In strStatements
            ExecuteSql(ConnectionString, strStatement)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("Database")>
Public Class DatabaseCollection
    Implements ICollectionFixture(Of DatabaseFixture)
End Class
