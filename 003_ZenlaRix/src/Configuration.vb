' Gives the program one shared access point for database settings. ConfigurationProvider,
' ConnectionString, DatabaseEngineType and GetConnection all forward to the single Instance
' object. Replacing Instance, or its provider, therefore changes what every later caller of these
' members receives.
Imports System
Imports System.Data
Imports Deklarit.Core
Imports Deklarit.Data
Imports Deklarit.Configuration

Public Class Configuration

    ''' <summary>
    ''' This field is public and writable, so other code can swap in a whole configuration object.
    ''' The default is built when the class is first used.
    ''' </summary>
    Public Shared Instance As IDeklaritConfiguration = New DeklaritConfiguration()

    Public Shared Property ConfigurationProvider() As IConfigurationProvider
        Get
            Return Instance.ConfigurationProvider
        End Get


        Set(ByVal value As IConfigurationProvider)
            Instance.ConfigurationProvider = value
        End Set
    End Property

    Public Shared ReadOnly Property ConnectionString() As String
        Get
            Return Instance.ConnectionString
        End Get
    End Property

    Public Shared ReadOnly Property DatabaseEngineType() As DatabaseEngineType
        Get
            Return Instance.DatabaseEngineType
        End Get
    End Property

    ''' <summary>
    ''' This does not go through Instance, so swapping the configuration object never changes the
    ''' value returned here.
    ''' </summary>
    Public Shared ReadOnly Property ReaderCommandBehavior() As CommandBehavior
        Get
            'NOTE: This will close a Data Reader's associated Connection
            Return CommandBehavior.CloseConnection
        End Get
    End Property

    Public Shared Function GetConnection() As IDbConnection
        Return Instance.GetConnection()
    End Function 'GetConnection


End Class
