' Implements the configuration contract by taking the connection string from a replaceable
' provider, which starts as a DefaultConfigurationProvider. Connections are built from that string
' through SqlServer2005Handler with the System.Data.SqlClient provider name. ConnectionString is
' read again on each GetConnection call, so swapping the provider affects only connections created
' afterwards.
Imports Deklarit.Configuration
Imports Deklarit.Data

Public Class DeklaritConfiguration
    Implements IDeklaritConfiguration

#Region "Instance Fields"

    Private m_ConfigurationProvider As IConfigurationProvider = _
        New DefaultConfigurationProvider

#End Region

#Region "IDeklaritConfig Properties"

    Public Property ConfigurationProvider() As Deklarit.Configuration.IConfigurationProvider Implements Deklarit.Configuration.IDeklaritConfiguration.ConfigurationProvider
        Get
            Return m_ConfigurationProvider
        End Get
        Set(ByVal Value As Deklarit.Configuration.IConfigurationProvider)
            ' Assigning Nothing makes the next ConnectionString or GetConnection call fail with a
            ' null reference.
            m_ConfigurationProvider = Value
        End Set
    End Property

    Public ReadOnly Property ConnectionString() As String Implements Deklarit.Configuration.IDeklaritConfiguration.ConnectionString
        Get
            Return m_ConfigurationProvider.ConnectionString
        End Get
    End Property

    Public ReadOnly Property DatabaseEngineType() As Deklarit.Configuration. _
        DatabaseEngineType Implements Deklarit.Configuration.IDeklaritConfiguration.DatabaseEngineType
        Get
            ' This is a fixed value that does not depend on the provider or the connection string.
            Return Deklarit.Configuration.DatabaseEngineType.SqlServer2000
        End Get
    End Property

#End Region

#Region "IDeklaritConfig Methods"

    Public Function GetConnection() As IDbConnection Implements Deklarit.Configuration.IDeklaritConfiguration.GetConnection
        Return New SqlServer2005Handler().NewConnection( _
            ConnectionString, "System.Data.SqlClient")
    End Function

#End Region

End Class
