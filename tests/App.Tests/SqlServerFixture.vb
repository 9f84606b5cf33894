Imports System.IO
Imports Xunit

''' <summary>
''' Starts the SQL Server stand-in (Shared/StandIns.vb), creates the test database and the tables the
''' tests use, and points the program's connection string (ApplicationVariables.gConnectionString) at it.
''' </summary>
Public Class SqlServerFixture
    Implements IDisposable

    Private ReadOnly m_sqlServer As SqlServerStandIn
    Public ReadOnly Property ConnectionString As String

    Public Sub New()
        m_sqlServer = New SqlServerStandIn("app-tests-")
        ConnectionString = m_sqlServer.CreateCatalog("CyrofenAssetConsumableManagement")
        ApplicationVariables.gConnectionString = ConnectionString

        For Each strStatement As String In TableScripts()
            ExecuteSql(ConnectionString, strStatement)
        Next
    End Sub

    ''' <summary>
    ''' The program's schema script when the repository has it, else the tables these tests use.
    ''' </summary>
    Private Shared Function TableScripts() As IEnumerable(Of String)
        Dim strScript As String = Path.Combine(FindRepositoryRoot(), "004_wsRAM", "src", "Asset System", "SQL Scripts", "FensaFen_CreateTables.sql")
        If File.Exists(strScript) Then
            Return Text.RegularExpressions.Regex.Split(File.ReadAllText(strScript), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase) _
                       .Where(Function(s) s.Trim().Length > 0)
        End If
        Return {
            "CREATE TABLE [eaRegion] ([RegionID] BIGINT IDENTITY(1,1) NOT NULL PRIMARY KEY, [RegionName] NVARCHAR(50) NULL, [RegionDescription] NVARCHAR(100) NULL, " &
                "[RegionNote] NVARCHAR(255) NULL, [RegionIsActive] BIT NULL, [RegionGuid] UNIQUEIDENTIFIER NULL)",
            "CREATE TABLE [xConfigurations] ([ConfigurationKey] NVARCHAR(100) NOT NULL PRIMARY KEY, [ConfigurationValue] NVARCHAR(MAX) NULL, [ConfigurationPC] NVARCHAR(100) NULL)"}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_sqlServer.Dispose()
    End Sub

End Class

<CollectionDefinition("SqlServer")>
Public Class SqlServerCollection
    Implements ICollectionFixture(Of SqlServerFixture)
End Class
