// Stand-in for the Deklarit runtime's configuration contracts (Deklarit.Configuration), as 003's DeklaritConfiguration implements them.
using System.Data;

namespace Deklarit.Configuration
{
    /// <summary>Where the connection string comes from (003: DefaultConfigurationProvider).</summary>
    public interface IConfigurationProvider
    {
        string ConnectionString { get; }
    }

    /// <summary>The data layer's configuration (003: DeklaritConfiguration, held by Configuration.Instance).</summary>
    public interface IDeklaritConfiguration
    {
        IConfigurationProvider ConfigurationProvider { get; set; }
        string ConnectionString { get; }
        DatabaseEngineType DatabaseEngineType { get; }
        IDbConnection GetConnection();
    }

    public enum DatabaseEngineType
    {
        SqlServer2000
    }
}
