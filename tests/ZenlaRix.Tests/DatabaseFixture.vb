Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates a database with the tables the
''' adapters under test read and write, and points ZenlaRix's configuration provider at it.
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Private Shared ReadOnly s_Tables As String() = {
        "CREATE TABLE [xAttachmentType] ([AttachmentTypeID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [AttachmentTypeDescription] NVARCHAR(50) NOT NULL)",
        "CREATE TABLE [eaMobileNewLocations] ([MobileNewLocationID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [MobileNewLocationCode] NVARCHAR(50) NOT NULL, [SiteID] BIGINT NOT NULL)",
        "CREATE UNIQUE INDEX [IX_eaMobileNewLocations_Code] ON [eaMobileNewLocations] ([MobileNewLocationCode])",
        "CREATE TABLE [xCompanies] ([CompanyID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [CompanyCode] NVARCHAR(50) NULL, [CompanyName] NVARCHAR(50) NULL)"}

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("zenlarix-tests-")
        ConnectionString = m_sqlServer.CreateCatalog("ZenlaRixTests")
        Execute(s_Tables)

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
