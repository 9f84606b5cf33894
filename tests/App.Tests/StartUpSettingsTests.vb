Imports System.IO
Imports Xunit

' This test changes the process's working folder, so no other test may run beside it.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartUpSettingsTests

    ' The start stores the connection string through Settings.SaveSettings; the ZenlaRix data
    ' adapters take it from the same settings file through DefaultConfigurationProvider, which reads
    ' the file line by line. Both use the fixed Windows path, which Mono takes relative to the
    ' working folder.
    <Fact>
    Public Sub SavedConnectionString_IsReadByZenlaRixProvider_AndSettingsReload()
        Dim strOldFolder As String = Directory.GetCurrentDirectory()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "settings-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Try
            Directory.SetCurrentDirectory(strFolder)
            Dim objSettings = mdlStartUp.clsStartUpSettings.Load(mdlStartUp.clsStartUpSettings.SettingsFile)
            objSettings.Customer = "calvevik"
            objSettings.ConnectionString = "Data Source=127.0.0.1,1433;Initial Catalog=Assets;User ID=sa;Password=x"
            objSettings.SerialStopBit = "One"
            objSettings.SaveSettings()

            Dim objReloaded = mdlStartUp.clsStartUpSettings.Load(mdlStartUp.clsStartUpSettings.SettingsFile)
            Dim strProviderValue As String = New ZenlaRix.DefaultConfigurationProvider().ConnectionString
            Assert.Equal(objSettings.ConnectionString, strProviderValue)
            Assert.Equal(objSettings.ConnectionString, objReloaded.ConnectionString)
            Assert.Equal("calvevik", objReloaded.Customer)
            ' The serial port screen saves SerialStopBit; the serial ports read strSerialStopBit.
            Assert.Equal("One", objReloaded.strSerialStopBit)
        Finally
            Directory.SetCurrentDirectory(strOldFolder)
            Try
                Directory.Delete(strFolder, True)
            Catch ex As IOException
                ' Mono's MONO_IOMAP can refuse a recursive delete; the temp folder stays.
            End Try
        End Try
    End Sub

End Class
