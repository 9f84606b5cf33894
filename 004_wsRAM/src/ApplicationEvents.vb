Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.ApplicationServices

'The start tests (tests/App.Start.Tests) call the first-run and login code directly
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("App.Start.Tests")>

Namespace My

    ' The following events are available for MyApplication:
    '
    ' Startup: Raised when the application starts, before the startup form is created.
    ' Shutdown: Raised after all application forms are closed.  This event is not raised if the application terminates abnormally.
    ' UnhandledException: Raised if the application encounters an unhandled exception.
    ' StartupNextInstance: Raised when launching a single-instance application and the application is already active. 
    ' NetworkAvailabilityChanged: Raised when the network connection is connected or disconnected.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' First run creates the database from the program's scripts; then the user logs in (five
        ''' tries, as at log off) before the main window, or in front-end mode the kiosk, opens.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
            Try
                If IsFirstRun() Then
                    CreateDatabase(ApplicationVariables.gConnectionString)
                    mdlStartUp.Settings.FirstRun = "False"
                    mdlStartUp.Settings.SaveSettings()
                End If
            Catch ex As Exception
                MessageBox.Show("The database could not be created: " & ex.Message, "First Run", MessageBoxButtons.OK, MessageBoxIcon.Error)
                e.Cancel = True
                Exit Sub
            End Try

            Dim intCount As Integer
            Do
                intCount += 1
                Dim frmLogin As New frmLogin(False, g_blnDemoMode)
                frmLogin.ShowDialog()
                frmLogin.Dispose()
                Application.DoEvents()
            Loop While ApplicationVariables.gResult <= 0 AndAlso intCount < 5

            If ApplicationVariables.gResult <= 0 Then
                e.Cancel = True
                Exit Sub
            End If

            ' The main window switches its customer screens on these; the database holds them
            ' (the status bar shows the same "Customer")
            g_strCustomer = clsxConfigurations.GetValue("Customer")
            ApplicationVariables.g_strMasterMachine = clsxConfigurations.GetValue("Master Machine")
            ' The SRM integration as its options form (frmIntegrationOptionsSRM) saves it
            g_blnSRMEnable = InStr(clsxConfigurations.GetValue("IntegrationSRM"), "Enabled") > 0
            g_strSRMConnectionString = clsxConfigurations.GetValue("IntegrationConnectionStringSRM")
            ' The SRM store files its locations under the default site the kiosk keeps
            g_intDefaultSiteID = clseaSite.GetIDInZone(clseaZone.GetIDInRegion(clseaRegion.GetID(g_strDefaultRegion), g_strDefaultZone), g_strDefaultSite)
            LoadLookups()

            ' Front-end (kiosk) mode, the machine setting that Options > Configurations > Mode Front End
            ' sets to "1" and the kiosk's change-mode password back to "0": the kiosk screen opens in
            ' place of the main window, the SRM store's for the SRM integration, else the job kiosk.
            If mdlStartUp.Settings.Mode = "1" Then
                If g_blnSRMEnable Then
                    Me.MainForm = New frmSRMAutoCheckInOut
                Else
                    Me.MainForm = New frmAuto_Job_Emp_Item(False)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Fills the lookups that FindReasonID and FindConditionID (by description) and
        ''' FindTransactionTypeID (by type number, as TransactionInsert asks for type 3) read (mdlGeneralFunctions.vb).
        ''' </summary>
        Friend Shared Sub LoadLookups()
            ApplicationVariables.ReasonsLookup = ReadLookup("SELECT [ReasonDescription], [ReasonID] FROM [eaReason]")
            ApplicationVariables.TransactionTypeLookup = ReadLookup("SELECT [TransactionTypeNo], [TransactionTypeID] FROM [eaTransactionTypes]")
            ApplicationVariables.ConditionLookup = ReadLookup("SELECT [ConditionDescription], [ConditionID] FROM [eaCondition]")
        End Sub

        Private Shared Function ReadLookup(ByVal strSQL As String) As Dictionary(Of String, Long)
            Dim dicLookup As New Dictionary(Of String, Long)
            For Each drRow As DataRow In SQLHelper.ExecuteDataSet(ApplicationVariables.gConnectionString, CommandType.Text, strSQL).Tables(0).Rows
                If Not IsDBNull(drRow(0)) AndAlso Not dicLookup.ContainsKey(CStr(drRow(0))) Then dicLookup.Add(CStr(drRow(0)), CLng(drRow(1)))
            Next
            Return dicLookup
        End Function

        Friend Shared Function IsFirstRun() As Boolean
            Dim blnFirstRun As Boolean
            Return Boolean.TryParse(ApplicationVariables.gStrFirstTimeRun, blnFirstRun) AndAlso blnFirstRun
        End Function

        ''' <summary>
        ''' Runs the database script on the server's master catalog, then the tables script on the
        ''' new catalog named by the connection string. The script paths are written with Windows
        ''' separators; they are read with this system's.
        ''' </summary>
        Friend Shared Sub CreateDatabase(ByVal strConnectionString As String)
            Dim scbMaster As New SqlConnectionStringBuilder(strConnectionString)
            scbMaster.InitialCatalog = "master"

            SQLHelper.ExecuteNonQuery(scbMaster.ConnectionString, CommandType.Text, IO.File.ReadAllText(ApplicationVariables.gStrCreateDBFilePath.Replace("\"c, IO.Path.DirectorySeparatorChar)))
            SQLHelper.ExecuteNonQuery(strConnectionString, CommandType.Text, IO.File.ReadAllText(ApplicationVariables.gStrCreateTableFilePath.Replace("\"c, IO.Path.DirectorySeparatorChar)))
        End Sub

    End Class

End Namespace
